// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// The data-file maintenance of SQL Server Compact on an SQLite file: create an empty data file, verify
// that a file is an intact database (PRAGMA integrity_check), and compact it in place or into a new file
// (VACUUM / VACUUM INTO).
using System;
using System.IO;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeEngine : IDisposable
    {
        public SqlCeEngine() { }

        public SqlCeEngine(string connectionString) { LocalConnectionString = connectionString; }

        public string LocalConnectionString { get; set; }

        public void CreateDatabase()
        {
            string path = SqlCeConnection.FilePath(LocalConnectionString);
            if (File.Exists(path)) throw new SqlCeException("The database file already exists. [ Data Source = " + path + " ]");
            SqlCeConnection.Connect(LocalConnectionString, false).Dispose();
        }

        /// <summary>True when the data file is an intact database; a missing file throws.</summary>
        public bool Verify()
        {
            string path = SqlCeConnection.FilePath(LocalConnectionString);
            if (!File.Exists(path)) SqlCeConnection.Connect(LocalConnectionString, true);
            try
            {
                using (var cn = SqlCeConnection.Connect(LocalConnectionString, true))
                using (var cmd = new SqliteCommand("PRAGMA integrity_check", cn))
                    return "ok".Equals(cmd.ExecuteScalar() as string, StringComparison.OrdinalIgnoreCase);
            }
            catch (Exception ex) when (ex is SqliteException || ex is SqlCeException)
            {
                return false;
            }
        }

        /// <summary>Compacts the data file in place, or into the new file that the connection string names.</summary>
        public void Compact(string destConnectionString)
        {
            string target = string.IsNullOrEmpty(destConnectionString) ? null : SqlCeConnection.FilePath(destConnectionString);
            if (target != null && File.Exists(target)) throw new SqlCeException("The database file already exists. [ Data Source = " + target + " ]");
            using (var cn = SqlCeConnection.Connect(LocalConnectionString, true))
            using (var cmd = new SqliteCommand(target == null ? "VACUUM" : "VACUUM INTO @target", cn))
            {
                if (target != null) cmd.Parameters.Add(new SqliteParameter("@target", target));
                try
                {
                    cmd.ExecuteNonQuery();
                }
                catch (SqliteException ex)
                {
                    throw new SqlCeException(ex.Message, ex);
                }
            }
        }

        public void Shrink() => Compact(null);

        public void Dispose() { }
    }
}
