// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// DATEADD(part, n, date) of T-SQL as the SQLite function ce_dateadd('part', n, date), which LINQ to SQL
// needs for DateTime.Date and AddDays/AddMonths/…; the result is a date as the data file keeps it.
using System;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    [SqliteFunction(Name = "ce_dateadd", Arguments = 3, FuncType = FunctionType.Scalar)]
    internal sealed class DateAddFunction : SqliteFunction
    {
        public override object Invoke(object[] args)
        {
            if (args[1] is DBNull || args[2] is DBNull) return DBNull.Value;
            double n = Convert.ToDouble(args[1]);
            DateTime d = args[2] is DateTime t ? t : TSqlDialect.ParseDate(Convert.ToString(args[2]));
            switch (args[0].ToString().ToLowerInvariant())
            {
                case "year": case "yy": case "yyyy": d = d.AddYears((int)n); break;
                case "quarter": case "qq": case "q": d = d.AddMonths(3 * (int)n); break;
                case "month": case "mm": case "m": d = d.AddMonths((int)n); break;
                case "day": case "dd": case "d": case "dayofyear": case "dy": case "y": d = d.AddDays((int)n); break;
                case "week": case "wk": case "ww": d = d.AddDays(7 * (int)n); break;
                case "hour": case "hh": d = d.AddHours((int)n); break;
                case "minute": case "mi": case "n": d = d.AddMinutes((int)n); break;
                case "second": case "ss": case "s": d = d.AddSeconds((int)n); break;
                case "millisecond": case "ms": d = d.AddMilliseconds((int)n); break;
                default: throw new ArgumentException("DATEADD does not know the date part " + args[0] + ".");
            }
            return TSqlDialect.Format(d);
        }
    }
}
