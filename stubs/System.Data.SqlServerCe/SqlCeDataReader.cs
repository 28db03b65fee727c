// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// Reads SQLite rows as SQL Server Compact gives them: a column's declared type decides the value's type
// (BIT → Boolean, TINYINT → Byte, INT → Int32, MONEY/NUMERIC → Decimal, DATETIME → DateTime, NCHAR(n) →
// a string padded with blanks to n), and the typed getters convert what SQLite stores. LINQ to SQL, in
// its SQL Server Compact mode, compiles its materialisers against this class.
using System;
using System.Collections;
using System.Data.Common;
using System.Globalization;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public class SqlCeDataReader : DbDataReader
    {
        private readonly SqliteDataReader _reader;
        private readonly SqliteCommand _command;
        private readonly SqlCeConnection _closeWith;
        private Column[] _columns;

        /// <summary>What a result column's declared type says: type name, length, value type.</summary>
        private sealed class Column
        {
            internal string Declared;
            internal int Length;
            internal Type Type;  // null for an expression
        }

        internal SqlCeDataReader(SqliteDataReader reader, SqliteCommand command, SqlCeConnection closeWith)
        {
            _reader = reader;
            _command = command;
            _closeWith = closeWith;
        }

        public override int Depth => 0;
        public override int FieldCount => _reader.FieldCount;
        public override bool HasRows => _reader.HasRows;
        public override bool IsClosed => _reader.IsClosed;
        public override int RecordsAffected => _reader.RecordsAffected;
        public override object this[int ordinal] => GetValue(ordinal);
        public override object this[string name] => GetValue(GetOrdinal(name));

        public override bool Read() => Guard(() => _reader.Read());
        public override bool NextResult()
        {
            _columns = null;
            return Guard(() => _reader.NextResult());
        }

        public override void Close()
        {
            if (_reader.IsClosed) return;
            _reader.Close();
            _command.Dispose();
            _closeWith?.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        public override string GetName(int ordinal) => _reader.GetName(ordinal);
        public override int GetOrdinal(string name)
        {
            int ordinal = _reader.GetOrdinal(name);
            if (ordinal < 0) throw new IndexOutOfRangeException(name);
            return ordinal;
        }
        public override string GetDataTypeName(int ordinal) => _reader.GetDataTypeName(ordinal);
        public override DataTable GetSchemaTable() => _reader.GetSchemaTable();
        public override IEnumerator GetEnumerator() => new DbEnumerator(this);

        public override Type GetFieldType(int ordinal) => ColumnAt(ordinal).Type ?? _reader.GetFieldType(ordinal);

        private Column ColumnAt(int ordinal)
        {
            if (_columns == null) _columns = new Column[FieldCount];
            if (_columns[ordinal] != null) return _columns[ordinal];
            var col = new Column { Declared = Declared(ordinal, out int length), Length = length };
            switch (col.Declared)
            {
                case "BIT": col.Type = typeof(bool); break;
                case "TINYINT": col.Type = typeof(byte); break;
                case "SMALLINT": col.Type = typeof(short); break;
                case "INT": col.Type = typeof(int); break;
                case "BIGINT": col.Type = typeof(long); break;
                case "MONEY": case "SMALLMONEY": case "NUMERIC": case "DECIMAL": col.Type = typeof(decimal); break;
                case "DATETIME": case "SMALLDATETIME": case "DATE": col.Type = typeof(DateTime); break;
                case "FLOAT": col.Type = typeof(double); break;
                case "REAL": col.Type = typeof(float); break;
                // An expression has no declared type: its values keep the type SQLite gives each of them.
                default: col.Type = col.Declared.Length == 0 ? null : _reader.GetFieldType(ordinal); break;
            }
            return _columns[ordinal] = col;
        }

        public override bool IsDBNull(int ordinal) => _reader.IsDBNull(ordinal);

        public override object GetValue(int ordinal)
        {
            if (_reader.IsDBNull(ordinal)) return DBNull.Value;
            Column col = ColumnAt(ordinal);
            if (col.Type == typeof(decimal)) return ReadDecimal(ordinal);
            object raw;
            try
            {
                raw = _reader.GetValue(ordinal);
            }
            catch (Exception ex) when (ex is FormatException || ex is InvalidCastException || ex is OverflowException)
            {
                raw = _reader.GetString(ordinal);
            }
            if (raw is string text && col.Length > 0 && (col.Declared == "NCHAR" || col.Declared == "CHAR")) return text.PadRight(col.Length);
            return col.Type == null || raw.GetType() == col.Type ? raw : To(raw, col.Type);
        }

        /// <summary>
        /// A MONEY or NUMERIC value: an integer exactly, a double as the shortest decimal that gives the
        /// same double back, so that LINQ to SQL finds the row again when it checks the values it read.
        /// </summary>
        private decimal ReadDecimal(int ordinal)
        {
            CultureInfo c = CultureInfo.InvariantCulture;
            double d;
            try
            {
                d = _reader.GetDouble(ordinal);
            }
            catch (InvalidCastException)
            {
                return decimal.Parse(_reader.GetString(ordinal).Trim(), NumberStyles.Float, c);
            }
            if (Math.Floor(d) == d && Math.Abs(d) < 9e18)
            {
                try
                {
                    return _reader.GetInt64(ordinal);
                }
                catch (InvalidCastException)
                {
                }
            }
            // A value kept as a double comes back only as exact as that double. For example, 0.1
            // stored as a double gives "0.1" under G15 and reads back as 0.1m. A NUMERIC with more
            // than about 15 to 17 significant digits does not come back whole, unlike in SQL
            // Server Compact.
            decimal m = decimal.Parse(d.ToString("G15", c), NumberStyles.Float, c);
            return (double)m == d ? m : decimal.Parse(d.ToString("R", c), NumberStyles.Float, c);
        }

        public override int GetValues(object[] values)
        {
            int n = Math.Min(values.Length, FieldCount);
            for (int i = 0; i < n; i++) values[i] = GetValue(i);
            return n;
        }

        public override bool GetBoolean(int ordinal) => (bool)To(GetValue(ordinal), typeof(bool));
        public override byte GetByte(int ordinal) => (byte)To(GetValue(ordinal), typeof(byte));
        public override short GetInt16(int ordinal) => (short)To(GetValue(ordinal), typeof(short));
        public override int GetInt32(int ordinal) => (int)To(GetValue(ordinal), typeof(int));
        public override long GetInt64(int ordinal) => (long)To(GetValue(ordinal), typeof(long));
        public override decimal GetDecimal(int ordinal) => (decimal)To(GetValue(ordinal), typeof(decimal));
        public override double GetDouble(int ordinal) => (double)To(GetValue(ordinal), typeof(double));
        public override float GetFloat(int ordinal) => (float)To(GetValue(ordinal), typeof(float));
        public override DateTime GetDateTime(int ordinal) => (DateTime)To(GetValue(ordinal), typeof(DateTime));
        public override string GetString(int ordinal) => (string)To(GetValue(ordinal), typeof(string));
        public override char GetChar(int ordinal) => GetString(ordinal)[0];
        public override Guid GetGuid(int ordinal) => GetValue(ordinal) is byte[] b ? new Guid(b) : new Guid(GetString(ordinal));

        public override long GetBytes(int ordinal, long dataOffset, byte[] buffer, int bufferOffset, int length) =>
            Copy((byte[])GetValue(ordinal), dataOffset, buffer, bufferOffset, length);

        public override long GetChars(int ordinal, long dataOffset, char[] buffer, int bufferOffset, int length) =>
            Copy(GetString(ordinal).ToCharArray(), dataOffset, buffer, bufferOffset, length);

        private static long Copy<T>(T[] data, long dataOffset, T[] buffer, int bufferOffset, int length)
        {
            if (buffer == null) return data.Length;
            int n = (int)Math.Max(0, Math.Min(length, data.Length - dataOffset));
            Array.Copy(data, dataOffset, buffer, bufferOffset, n);
            return n;
        }

        /// <summary>The declared type's name without its length ("NCHAR(3)" → "NCHAR", length 3).</summary>
        private string Declared(int ordinal, out int length)
        {
            string declared = (_reader.GetDataTypeName(ordinal) ?? "").Trim().ToUpperInvariant();
            int open = declared.IndexOf('(');
            length = 0;
            if (open < 0) return declared == "INTEGER" ? "INT" : declared;
            int.TryParse(declared.Substring(open + 1).TrimEnd(')').Split(',')[0], out length);
            return declared.Substring(0, open).Trim();
        }

        private static object To(object value, Type type)
        {
            if (value is DBNull) throw new InvalidCastException("The value is NULL.");
            if (value.GetType() == type) return value;
            CultureInfo c = CultureInfo.InvariantCulture;
            if (type == typeof(bool))
            {
                if (value is string s) return s == "1" || s.Equals("TRUE", StringComparison.OrdinalIgnoreCase);
                return Convert.ToDouble(value, c) != 0;
            }
            if (type == typeof(DateTime))
                return value is string d ? TSqlDialect.ParseDate(d) : Convert.ToDateTime(value, c);
            if (type == typeof(string))
                return value is DateTime t ? TSqlDialect.Format(t) : value is bool b ? (b ? "1" : "0") : Convert.ToString(value, c);
            if (type == typeof(decimal) && value is string m)
                return decimal.Parse(m, NumberStyles.Float, c);
            if (value is bool flag) value = flag ? 1 : 0;
            return Convert.ChangeType(value, type, c);
        }

        private static T Guard<T>(Func<T> read)
        {
            try
            {
                return read();
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
        }
    }
}
