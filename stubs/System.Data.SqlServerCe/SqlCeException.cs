// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// The error of a statement, a data file or a connection, with SQLite's message where SQLite found it.
using System;
using System.Data.Common;

namespace System.Data.SqlServerCe
{
    [Serializable]
    public class SqlCeException : DbException
    {
        internal SqlCeException(string message) : base(message) { }

        internal SqlCeException(string message, Exception innerException) : base(message, innerException) { }
    }
}
