// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite
// (Mono.Data.Sqlite). A connection string names the data file (Data Source=…); the file keeps its .sdf
// name and is an SQLite database. A Password=… is accepted and not used: the files are not encrypted.
// Transactions nest as in SQL Server Compact: an inner BeginTransaction is an SQLite savepoint.
using System;
using System.Collections.Generic;
using System.Data.Common;
using System.IO;
using System.Linq;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeConnection : DbConnection
    {
        private string _connectionString = "";
        private SqliteConnection _sqlite;
        private readonly List<SqlCeTransaction> _transactions = new List<SqlCeTransaction>();
        private int _savepoints;
        private HashSet<string> _textColumns;

        static SqlCeConnection()
        {
            SqliteFunction.RegisterFunction(typeof(DateAddFunction));
        }

        public SqlCeConnection() { }

        public SqlCeConnection(string connectionString) { ConnectionString = connectionString; }

        public override string ConnectionString
        {
            get => _connectionString;
            set
            {
                if (State != ConnectionState.Closed) throw new InvalidOperationException("The connection is open.");
                _connectionString = value ?? "";
            }
        }

        public override string Database => "";

        public override string DataSource => FilePath(_connectionString);

        public override string ServerVersion => "4.0 (SQLite " + SqliteConnection.SQLiteVersion + ")";

        public override ConnectionState State => _sqlite == null ? ConnectionState.Closed : ConnectionState.Open;

        internal SqliteConnection Sqlite =>
            _sqlite ?? throw new InvalidOperationException("The connection is not open.");

        public override void ChangeDatabase(string databaseName) => throw new NotSupportedException();

        public override void Open()
        {
            if (_sqlite != null) throw new InvalidOperationException("The connection is already open.");
            _sqlite = Connect(_connectionString, true);
            OnStateChange(new StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open));
        }

        public override void Close()
        {
            if (_sqlite == null) return;
            // Whatever is not committed is rolled back when the file is closed.
            foreach (var tx in _transactions) tx.Completed();
            _transactions.Clear();
            _sqlite.Dispose();
            _sqlite = null;
            _textColumns = null;
            OnStateChange(new StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed));
        }

        public new SqlCeTransaction BeginTransaction() => BeginTransaction(IsolationLevel.ReadCommitted);

        public new SqlCeTransaction BeginTransaction(IsolationLevel isolationLevel)
        {
            string name = _transactions.Count == 0 ? null : "ce_tran" + (++_savepoints);
            SchemaEditor.Execute(Sqlite, name == null ? "BEGIN" : "SAVEPOINT " + name);
            var tx = new SqlCeTransaction(this, isolationLevel, name);
            _transactions.Add(tx);
            return tx;
        }

        protected override DbTransaction BeginDbTransaction(IsolationLevel isolationLevel) => BeginTransaction(isolationLevel);

        /// <summary>Ends <paramref name="tx"/> and the transactions begun inside it.</summary>
        internal void End(SqlCeTransaction tx, bool commit)
        {
            int at = _transactions.IndexOf(tx);
            if (at < 0) throw new InvalidOperationException("The transaction has already been committed or rolled back.");
            if (tx.Savepoint == null) SchemaEditor.Execute(Sqlite, commit ? "COMMIT" : "ROLLBACK");
            else
            {
                if (!commit) SchemaEditor.Execute(Sqlite, "ROLLBACK TO " + tx.Savepoint);
                SchemaEditor.Execute(Sqlite, "RELEASE " + tx.Savepoint);
            }
            foreach (var inner in _transactions.Skip(at)) inner.Completed();
            _transactions.RemoveRange(at, _transactions.Count - at);
        }

        /// <summary>Names of the character columns of the data file (for "+" between texts).</summary>
        internal bool IsTextColumn(string name)
        {
            if (_textColumns == null)
            {
                _textColumns = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
                using (var cmd = new SqliteCommand("SELECT DISTINCT c.name, c.type FROM sqlite_master m, pragma_table_info(m.name) c WHERE m.type = 'table'", Sqlite))
                using (var r = cmd.ExecuteReader())
                    while (r.Read()) if (TSqlDialect.IsCharType(r.GetString(1))) _textColumns.Add(r.GetString(0));
            }
            return _textColumns.Contains(name);
        }

        /// <summary>Forgets what was read of the schema, after a statement that changes it.</summary>
        internal void SchemaChanged() => _textColumns = null;

        public new SqlCeCommand CreateCommand() => new SqlCeCommand { Connection = this };

        protected override DbCommand CreateDbCommand() => CreateCommand();

        protected override void Dispose(bool disposing)
        {
            if (disposing) Close();
            base.Dispose(disposing);
        }

        /// <summary>Opens the SQLite file that a SQL Server Compact connection string names.</summary>
        internal static SqliteConnection Connect(string connectionString, bool mustExist)
        {
            string path = FilePath(connectionString);
            if (string.IsNullOrEmpty(path)) throw new ArgumentException("The connection string names no Data Source.");
            if (mustExist && !File.Exists(path))
                throw new SqlCeException("The database file cannot be found. Check the path to the database. [ Data Source = " + path + " ]");
            var builder = new DbConnectionStringBuilder { ConnectionString = connectionString };
            bool readOnly = builder.TryGetValue("Mode", out object mode)
                && mode.ToString().Replace(" ", "").Equals("ReadOnly", StringComparison.OrdinalIgnoreCase);
            var cn = new SqliteConnection("Data Source=" + path + ";Version=3;Pooling=False" + (readOnly ? ";Read Only=True" : ""));
            try
            {
                cn.Open();
            }
            catch (SqliteException ex)
            {
                cn.Dispose();
                throw new SqlCeException(ex.Message, ex);
            }
            return cn;
        }

        /// <summary>
        /// The data file of a connection string. Under Mono a Windows path (C:\…\a.sdf) is read as the
        /// program's other file calls read it with MONO_IOMAP=all: no drive, '/' between folders, and
        /// any case of an existing folder or file name.
        /// </summary>
        internal static string FilePath(string connectionString)
        {
            var builder = new DbConnectionStringBuilder { ConnectionString = connectionString ?? "" };
            object value;
            if (!builder.TryGetValue("Data Source", out value) && !builder.TryGetValue("DataSource", out value)) return "";
            string path = value.ToString();
            if (Path.DirectorySeparatorChar != '/') return path;
            path = path.Replace('\\', '/');
            if (path.Length > 1 && path[1] == ':' && char.IsLetter(path[0])) path = path.Substring(2);
            if (File.Exists(path) || Directory.Exists(path)) return path;
            string found = path.StartsWith("/", StringComparison.Ordinal) ? "/" : ".";
            foreach (string part in path.Split(new[] { '/' }, StringSplitOptions.RemoveEmptyEntries))
            {
                string next = Path.Combine(found, part);
                if (!File.Exists(next) && !Directory.Exists(next) && Directory.Exists(found))
                {
                    string match = Directory.EnumerateFileSystemEntries(found)
                        .FirstOrDefault(e => Path.GetFileName(e).Equals(part, StringComparison.OrdinalIgnoreCase));
                    if (match != null) next = match;
                }
                found = next;
            }
            return path.StartsWith("/", StringComparison.Ordinal) || found.StartsWith("/", StringComparison.Ordinal) ? found : found.Substring(2);
        }
    }
}
