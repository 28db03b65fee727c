// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// This file carries out ALTER TABLE as SQL Server Compact knows it: ADD [COLUMN] (one or more columns),
// ADD [CONSTRAINT c] PRIMARY KEY (…), ALTER COLUMN c <type> [NOT NULL] | DROP DEFAULT | SET DEFAULT x,
// DROP COLUMN c, DROP [CONSTRAINT] <primary key or index name> (the names INFORMATION_SCHEMA.INDEXES gives).
// What SQLite cannot alter in place is done by rebuilding the table with its rows, inside a savepoint.
// A rebuilt table, or one with an added column, gets its NCHAR(n) padding triggers (TSqlDialect.PadTriggers) anew.
using System;
using System.Collections.Generic;
using System.Linq;
using Mono.Data.Sqlite;

namespace System.Data.SqlServerCe
{
    internal static class SchemaEditor
    {
        private sealed class Column
        {
            internal string Name, Type, Default;
            internal bool NotNull;
        }

        internal static void Alter(SqliteConnection cn, List<Token> t)
        {
            string table = t[2].Name;
            int i = 3;
            int end = t.Count > 0 && t[t.Count - 1].IsSymbol(";") ? t.Count - 1 : t.Count;
            if (i < end && t[i].Is("ADD"))
            {
                i++;
                // The constraint name is passed over and not kept. SQL Server Compact finds such a
                // key later under that name, but DropConstraint here finds a primary key only as
                // PK_ followed by the table name, or by the origin SQLite records for its index.
                if (t[i].Is("CONSTRAINT")) i += 2;
                if (t[i].Is("PRIMARY") && t[i + 1].Is("KEY"))
                {
                    int open = i + 2;
                    var keys = TSqlDialect.Split(t, open + 1, TSqlDialect.Close(t, open)).Select(k => k[0].Name).ToList();
                    Rebuild(cn, table, cols => { }, keys);
                    return;
                }
                // SQL Server Compact can add FOREIGN KEY and UNIQUE constraints with ALTER TABLE.
                // Here those end in a SqlCeException, as CHECK does.
                if (t[i].Is("FOREIGN") || t[i].Is("UNIQUE") || t[i].Is("CHECK"))
                    throw new SqlCeException("This ALTER TABLE statement is not supported: " + TSqlDialect.Join(t));
                if (t[i].Is("COLUMN")) i++;
                foreach (var def in TSqlDialect.Split(t, i, end)) AddColumn(cn, table, def);
            }
            else if (i + 2 < end && t[i].Is("ALTER") && t[i + 1].Is("COLUMN"))
            {
                string name = t[i + 2].Name;
                var rest = t.GetRange(i + 3, end - i - 3);
                Rebuild(cn, table, cols =>
                {
                    Column col = cols.FirstOrDefault(c => c.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
                        ?? throw new SqlCeException("The column name is not valid. [ Column name = " + name + " ]");
                    if (rest.Count == 2 && rest[0].Is("DROP") && rest[1].Is("DEFAULT")) col.Default = null;
                    else if (rest.Count > 2 && rest[0].Is("SET") && rest[1].Is("DEFAULT")) col.Default = TSqlDialect.Join(rest.Skip(2));
                    else
                    {
                        Column changed = Parse(new[] { t[i + 2] }.Concat(rest).ToList());
                        col.Type = changed.Type;
                        col.NotNull = changed.NotNull;
                    }
                }, null);
            }
            else if (i < end && t[i].Is("DROP"))
            {
                i++;
                if (t[i].Is("COLUMN"))
                {
                    foreach (var col in TSqlDialect.Split(t, i + 1, end))
                        Execute(cn, "ALTER TABLE [" + table + "] DROP COLUMN [" + col[0].Name + "]");
                    return;
                }
                if (t[i].Is("CONSTRAINT")) i++;
                DropConstraint(cn, table, t[i].Name);
            }
            else
            {
                throw new SqlCeException("This ALTER TABLE statement is not supported: " + TSqlDialect.Join(t));
            }
        }

        /// <summary>DROP INDEX t.ix (SQL Server Compact) or DROP INDEX ix.</summary>
        internal static void DropIndex(SqliteConnection cn, List<Token> t)
        {
            int dot = t.FindIndex(x => x.IsSymbol("."));
            // The table name before the dot is not checked. SQLite index names are unique across
            // the whole file, so the index name alone finds the index.
            Execute(cn, "DROP INDEX [" + t[dot < 0 ? 2 : dot + 1].Name + "]");
        }

        private static void AddColumn(SqliteConnection cn, string table, List<Token> def)
        {
            try
            {
                Execute(cn, "ALTER TABLE [" + table + "] ADD COLUMN " + TSqlDialect.Join(TSqlDialect.ColumnDefinition(def)));
                Pad(cn, table);
            }
            catch (SqliteException) when (def.Exists(k => k.Is("NOT") || k.Is("DEFAULT")))
            {
                // SQLite adds no NOT NULL column without a default, nor one whose default is not constant,
                // which SQL Server accepts on an empty table: the table is rebuilt with the new column.
                Column added = Parse(def);
                Rebuild(cn, table, cols =>
                {
                    if (cols.Any(c => c.Name.Equals(added.Name, StringComparison.OrdinalIgnoreCase)))
                        throw new SqlCeException("The column name already exists. [ Column name = " + added.Name + " ]");
                    cols.Add(added);
                }, null);
            }
        }

        private static void DropConstraint(SqliteConnection cn, string table, string name)
        {
            if (name.Equals("PK_" + table, StringComparison.OrdinalIgnoreCase))
            {
                Rebuild(cn, table, cols => { }, new List<string>());
                return;
            }
            string origin = null;
            using (var cmd = new SqliteCommand("SELECT origin FROM pragma_index_list(@t) WHERE name = @n COLLATE NOCASE", cn))
            {
                cmd.Parameters.Add(new SqliteParameter("@t", table));
                cmd.Parameters.Add(new SqliteParameter("@n", name));
                origin = cmd.ExecuteScalar() as string;
            }
            if (origin == "pk") Rebuild(cn, table, cols => { }, new List<string>());
            else if (origin == "c") Execute(cn, "DROP INDEX [" + name + "]");
            else throw new SqlCeException("The constraint was not found. [ Constraint name = " + name + " ]");
        }

        /// <summary>A column definition: name, type with its length, NULL / NOT NULL, DEFAULT x.</summary>
        private static Column Parse(List<Token> def)
        {
            var col = new Column { Name = def[0].Name, Type = def.Count > 1 ? def[1].Name : "" };
            int i = 2;
            if (i < def.Count && def[i].IsSymbol("("))
            {
                int close = TSqlDialect.Close(def, i);
                col.Type += "(" + string.Join(",", def.Skip(i + 1).Take(close - i - 1).Where(d => !d.IsSymbol(","))) + ")";
                i = close + 1;
            }
            for (; i < def.Count; i++)
            {
                if (def[i].Is("NOT") && i + 1 < def.Count && def[i + 1].Is("NULL")) { col.NotNull = true; i++; }
                else if (def[i].Is("DEFAULT") && i + 1 < def.Count)
                {
                    int last = def[i + 1].IsSymbol("(") ? TSqlDialect.Close(def, i + 1)
                        : (def[i + 1].IsSymbol("-") || def[i + 1].IsSymbol("+")) ? i + 2 : i + 1;
                    col.Default = TSqlDialect.Join(def.GetRange(i + 1, last - i));
                    i = last;
                }
            }
            return col;
        }

        private static List<Column> Columns(SqliteConnection cn, string table, List<string> keys)
        {
            var cols = new List<Column>();
            var pk = new SortedList<long, string>();
            using (var cmd = new SqliteCommand("SELECT name, type, \"notnull\", dflt_value, pk FROM pragma_table_info(@t)", cn))
            {
                cmd.Parameters.Add(new SqliteParameter("@t", table));
                using (var r = cmd.ExecuteReader())
                {
                    while (r.Read())
                    {
                        cols.Add(new Column
                        {
                            Name = r.GetString(0),
                            Type = r.GetString(1),
                            NotNull = Convert.ToInt64(r.GetValue(2)) != 0,
                            Default = r.IsDBNull(3) ? null : r.GetString(3),
                        });
                        long position = Convert.ToInt64(r.GetValue(4));
                        if (position > 0) pk.Add(position, r.GetString(0));
                    }
                }
            }
            if (cols.Count == 0) throw new SqlCeException("The specified table does not exist. [ " + table + " ]");
            keys.AddRange(pk.Values);
            return cols;
        }

        /// <summary>
        /// Rebuilds the table with the columns as <paramref name="change"/> leaves them and the primary key
        /// <paramref name="newKeys"/> (null keeps the key), copying its rows and its indexes.
        /// </summary>
        private static void Rebuild(SqliteConnection cn, string table, Action<List<Column>> change, List<string> newKeys)
        {
            var keys = new List<string>();
            List<Column> cols = Columns(cn, table, keys);
            var old = new HashSet<string>(cols.Select(c => c.Name), StringComparer.OrdinalIgnoreCase);
            change(cols);
            keys = newKeys ?? keys;
            string temp = table + "_ce_rebuild";
            var defs = cols.Select(c => "[" + c.Name + "] " + c.Type + (c.NotNull ? " NOT NULL" : "")
                + (c.Default != null ? " DEFAULT (" + c.Default + ")" : "") + (TSqlDialect.IsCharType(c.Type) ? " COLLATE RTRIM" : "")).ToList();
            if (keys.Count > 0) defs.Add("PRIMARY KEY (" + string.Join(", ", keys.Select(k => "[" + k + "]")) + ")");
            string copied = string.Join(", ", cols.Where(c => old.Contains(c.Name)).Select(c => "[" + c.Name + "]"));

            var indexes = new List<string>();
            using (var cmd = new SqliteCommand("SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = @t AND sql IS NOT NULL", cn))
            {
                cmd.Parameters.Add(new SqliteParameter("@t", table));
                using (var r = cmd.ExecuteReader()) while (r.Read()) indexes.Add(r.GetString(0));
            }

            Execute(cn, "SAVEPOINT ce_alter");
            try
            {
                Execute(cn, "CREATE TABLE [" + temp + "] (" + string.Join(", ", defs) + ")");
                Execute(cn, "INSERT INTO [" + temp + "] (" + copied + ") SELECT " + copied + " FROM [" + table + "]");
                Execute(cn, "DROP TABLE [" + table + "]");
                Execute(cn, "ALTER TABLE [" + temp + "] RENAME TO [" + table + "]");
                foreach (string index in indexes) Execute(cn, index);
                Pad(cn, table);
                Execute(cn, "RELEASE ce_alter");
            }
            catch
            {
                Execute(cn, "ROLLBACK TO ce_alter");
                Execute(cn, "RELEASE ce_alter");
                throw;
            }
        }

        /// <summary>Makes the table's padding triggers again for its columns as they are now.</summary>
        private static void Pad(SqliteConnection cn, string table)
        {
            Execute(cn, "DROP TRIGGER IF EXISTS [" + table + "_ce_pad]; DROP TRIGGER IF EXISTS [" + table + "_ce_repad]");
            string pad = TSqlDialect.PadTriggers(table, Columns(cn, table, new List<string>()).Select(c => new KeyValuePair<string, string>(c.Name, c.Type)));
            if (pad.Length > 0) Execute(cn, pad);
        }

        internal static void Execute(SqliteConnection cn, string sql)
        {
            using (var cmd = new SqliteCommand(sql, cn)) cmd.ExecuteNonQuery();
        }
    }
}
