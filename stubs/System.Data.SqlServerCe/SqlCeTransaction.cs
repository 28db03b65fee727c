// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// The outermost transaction of a connection is an SQLite transaction (BEGIN … COMMIT / ROLLBACK); a
// transaction begun inside it is a savepoint, so that nested transactions commit and roll back on their own.
using System;
using System.Data.Common;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeTransaction : DbTransaction
    {
        private SqlCeConnection _connection;
        private readonly IsolationLevel _isolationLevel;

        internal SqlCeTransaction(SqlCeConnection connection, IsolationLevel isolationLevel, string savepoint)
        {
            _connection = connection;
            _isolationLevel = isolationLevel;
            Savepoint = savepoint;
        }

        internal string Savepoint { get; }

        public new SqlCeConnection Connection => _connection;

        protected override DbConnection DbConnection => _connection;

        public override IsolationLevel IsolationLevel => _isolationLevel;

        public override void Commit() => End(true);

        public override void Rollback() => End(false);

        private void End(bool commit)
        {
            if (_connection == null) throw new InvalidOperationException("The transaction has already been committed or rolled back.");
            _connection.End(this, commit);
        }

        /// <summary>Called by the connection once this transaction is over.</summary>
        internal void Completed() => _connection = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && _connection != null && _connection.State == ConnectionState.Open) Rollback();
            base.Dispose(disposing);
        }
    }
}
