// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// A command rewrites its T-SQL (TSqlDialect), carries out ALTER TABLE itself (SchemaEditor), and binds its
// parameters in the forms the data file keeps: a date as 'yyyy-MM-dd HH:mm:ss[.fff]', a Boolean as 1/0,
// a Decimal as an integer or a double. A command runs inside the connection's open transaction, if any.
using System;
using System.Collections.Generic;
using System.Data.Common;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    public sealed class SqlCeCommand : DbCommand
    {
        private readonly SqlCeParameterCollection _parameters = new SqlCeParameterCollection();

        public SqlCeCommand() { }

        public SqlCeCommand(string commandText) { CommandText = commandText; }

        public SqlCeCommand(string commandText, SqlCeConnection connection)
        {
            CommandText = commandText;
            Connection = connection;
        }

        public SqlCeCommand(string commandText, SqlCeConnection connection, SqlCeTransaction transaction)
            : this(commandText, connection)
        {
            Transaction = transaction;
        }

        public override string CommandText { get; set; } = "";
        public override int CommandTimeout { get; set; }
        /// <summary>
        /// CommandType is kept but never read, so the text always runs as SQL. SQL Server Compact
        /// instead reads the text of a TableDirect command as a table name.
        /// </summary>
        public override CommandType CommandType { get; set; } = CommandType.Text;
        public override bool DesignTimeVisible { get; set; }
        public override UpdateRowSource UpdatedRowSource { get; set; }

        public new SqlCeConnection Connection { get; set; }

        public new SqlCeTransaction Transaction { get; set; }

        public new SqlCeParameterCollection Parameters => _parameters;

        protected override DbConnection DbConnection
        {
            get => Connection;
            set => Connection = (SqlCeConnection)value;
        }

        protected override DbParameterCollection DbParameterCollection => _parameters;

        protected override DbTransaction DbTransaction
        {
            get => Transaction;
            set => Transaction = (SqlCeTransaction)value;
        }

        public override void Cancel() { }

        /// <summary>
        /// Prepare does nothing here, whereas SQL Server Compact prepares the command on the data
        /// source.
        /// </summary>
        public override void Prepare() { }

        public new SqlCeParameter CreateParameter() => new SqlCeParameter();

        protected override DbParameter CreateDbParameter() => CreateParameter();

        public override int ExecuteNonQuery()
        {
            return Run(cmd => cmd == null ? 0 : cmd.ExecuteNonQuery());
        }

        public new SqlCeDataReader ExecuteReader() => ExecuteReader(CommandBehavior.Default);

        public new SqlCeDataReader ExecuteReader(CommandBehavior behavior)
        {
            SqliteCommand kept = null;
            try
            {
                return Run(cmd =>
                {
                    kept = cmd ?? Statement("SELECT NULL WHERE 0");
                    var reader = kept.ExecuteReader(behavior & ~CommandBehavior.CloseConnection);
                    return new SqlCeDataReader(reader, kept, (behavior & CommandBehavior.CloseConnection) != 0 ? Connection : null);
                }, false);
            }
            catch
            {
                kept?.Dispose();
                throw;
            }
        }

        protected override DbDataReader ExecuteDbDataReader(CommandBehavior behavior) => ExecuteReader(behavior);

        public override object ExecuteScalar()
        {
            using (var reader = ExecuteReader())
                return reader.Read() && reader.FieldCount > 0 ? reader.GetValue(0) : null;
        }

        /// <summary>
        /// Rewrites each statement of the text, runs ALTER TABLE / DROP INDEX here and the others on SQLite,
        /// the last one through <paramref name="work"/>; SQLite's errors become SqlCeException.
        /// </summary>
        private T Run<T>(Func<SqliteCommand, T> work, bool dispose = true)
        {
            if (Connection == null) throw new InvalidOperationException("The command has no connection.");
            SqliteConnection sqlite = Connection.Sqlite;
            SqliteCommand cmd = null;
            try
            {
                List<List<Token>> statements = Statements(TSqlDialect.Tokenize(CommandText ?? ""));
                for (int s = 0; s < statements.Count; s++)
                {
                    bool last = s == statements.Count - 1;
                    List<Token> tokens = TSqlDialect.Rewrite(statements[s], IsText);
                    if (tokens[0].Is("ALTER") || tokens[0].Is("CREATE") || tokens[0].Is("DROP")) Connection.SchemaChanged();
                    if (tokens.Count > 2 && tokens[0].Is("ALTER") && tokens[1].Is("TABLE")) SchemaEditor.Alter(sqlite, tokens);
                    else if (tokens.Count > 2 && tokens[0].Is("DROP") && tokens[1].Is("INDEX")) SchemaEditor.DropIndex(sqlite, tokens);
                    else
                    {
                        if (tokens.Count > 2 && tokens[0].Is("CREATE") && tokens[1].Is("TABLE")) tokens = TSqlDialect.CreateTable(tokens);
                        cmd = Statement(TSqlDialect.Join(tokens));
                        foreach (SqlCeParameter p in _parameters.Items)
                        {
                            string name = p.ParameterName.StartsWith("@", StringComparison.Ordinal) ? p.ParameterName : "@" + p.ParameterName;
                            if (tokens.Exists(k => k.Is(name))) cmd.Parameters.Add(new SqliteParameter(name, Bind(p.Value)));
                        }
                        if (last) return work(cmd);
                        using (cmd) cmd.ExecuteNonQuery();
                        cmd = null;
                    }
                }
                return work(null);
            }
            catch (SqliteException ex)
            {
                throw new SqlCeException(ex.Message, ex);
            }
            finally
            {
                if (dispose) cmd?.Dispose();
            }
        }

        /// <summary>The statements of a text, split at the semicolons between them.</summary>
        private static List<List<Token>> Statements(List<Token> tokens)
        {
            var list = new List<List<Token>> { new List<Token>() };
            int depth = 0;
            foreach (Token k in tokens)
            {
                if (k.IsSymbol("(")) depth++;
                else if (k.IsSymbol(")")) depth--;
                if (depth == 0 && k.IsSymbol(";")) list.Add(new List<Token>());
                else list[list.Count - 1].Add(k);
            }
            list.RemoveAll(s => s.Count == 0);
            return list;
        }

        private bool IsText(Token token)
        {
            if (!token.Text.StartsWith("@", StringComparison.Ordinal)) return Connection.IsTextColumn(token.Name);
            int at = _parameters.IndexOf(token.Text);
            return at >= 0 && (_parameters[at].Value is string || _parameters[at].Value is char);
        }

        private SqliteCommand Statement(string sql) => new SqliteCommand(sql, Connection.Sqlite);

        /// <summary>The value as the data file keeps it.</summary>
        internal static object Bind(object value)
        {
            switch (value)
            {
                case null: return DBNull.Value;
                case DateTime d: return TSqlDialect.Format(d);
                case bool b: return b ? 1L : 0L;
                case decimal m:
                    // A decimal with a fractional part is stored as a double, so it keeps only
                    // about 15 to 17 significant digits. SQL Server Compact keeps NUMERIC and
                    // MONEY values exactly, NUMERIC up to 38 digits.
                    return m == decimal.Truncate(m) && m >= long.MinValue && m <= long.MaxValue ? (object)(long)m : (double)m;
                case Enum e: return Convert.ToInt64(e);
                case byte _: case sbyte _: case short _: case ushort _: case int _: case uint _:
                    return Convert.ToInt64(value);
                case char c: return c.ToString();
                case Guid g: return g.ToString();
                default: return value;
            }
        }
    }
}
