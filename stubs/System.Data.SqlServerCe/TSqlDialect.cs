// Stands in for SQL Server Compact (System.Data.SqlServerCe) and hands every statement on to SQLite.
// This file rewrites the T-SQL that the program and LINQ to SQL send into SQLite's dialect, so that the
// given SQL stays as written: TOP (n) → LIMIT n, 'TRUE'/'FALSE' → 1/0, N'…' → '…', GETDATE(),
// CONVERT(type, x[, style]), DATEPART, ISNULL, LEN, @@IDENTITY, INFORMATION_SCHEMA views, and character
// columns declared with SQLite's RTRIM collation so that comparisons ignore trailing blanks as SQL Server does;
// NCHAR(n) / CHAR(n) columns keep what is written to them padded with blanks to n, by triggers.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;

namespace System.Data.SqlServerCe
{
    internal enum TokenKind { Word, Quoted, Text, Number, Symbol }

    internal sealed class Token
    {
        internal readonly TokenKind Kind;
        internal readonly string Text;

        internal Token(TokenKind kind, string text) { Kind = kind; Text = text; }

        internal bool Is(string word) =>
            Kind == TokenKind.Word && string.Equals(Text, word, StringComparison.OrdinalIgnoreCase);

        internal bool IsSymbol(string symbol) => Kind == TokenKind.Symbol && Text == symbol;

        /// <summary>The identifier without its brackets or quotes.</summary>
        internal string Name => Kind == TokenKind.Quoted ? Text.Substring(1, Text.Length - 2) : Text;

        public override string ToString() => Text;
    }

    internal static class TSqlDialect
    {
        private static readonly string[] TwoCharSymbols = { "<>", "<=", ">=", "!=", "||", "==", "!<", "!>" };
        private static readonly HashSet<string> Functions = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
            { "GETDATE", "CONVERT", "CAST", "DATEPART", "DATEADD", "LEN", "ISNULL", "COUNT_BIG", "SUBSTRING" };
        private static readonly HashSet<string> TextFunctions = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
            { "strftime", "substr", "rtrim", "ltrim", "trim", "upper", "lower", "replace", "CONVERT", "SUBSTRING", "LTRIM", "RTRIM" };
        private static readonly string[] CharTypes = { "NCHAR", "NVARCHAR", "CHAR", "VARCHAR", "NTEXT", "TEXT" };

        // INFORMATION_SCHEMA views of SQL Server Compact, built from SQLite's catalogue.
        private const string UserTables = " m.type = 'table' AND m.name NOT LIKE 'sqlite~_%' ESCAPE '~' AND m.name NOT LIKE '%~_ce~_rebuild' ESCAPE '~'";
        private static readonly Dictionary<string, string> SchemaViews = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            ["TABLES"] = "SELECT m.name COLLATE NOCASE AS TABLE_NAME, 'TABLE' AS TABLE_TYPE FROM sqlite_master m WHERE" + UserTables,
            ["COLUMNS"] = "SELECT m.name COLLATE NOCASE AS TABLE_NAME, c.name COLLATE NOCASE AS COLUMN_NAME, c.cid + 1 AS ORDINAL_POSITION,"
                + " c.dflt_value AS COLUMN_DEFAULT, CASE c.\"notnull\" WHEN 0 THEN 'YES' ELSE 'NO' END AS IS_NULLABLE,"
                + " lower(CASE WHEN instr(c.type, '(') > 0 THEN substr(c.type, 1, instr(c.type, '(') - 1) ELSE c.type END) AS DATA_TYPE"
                + " FROM sqlite_master m, pragma_table_info(m.name) c WHERE" + UserTables,
            ["INDEXES"] = "SELECT m.name COLLATE NOCASE AS TABLE_NAME, 'PK_' || m.name AS INDEX_NAME, 1 AS PRIMARY_KEY, 1 AS [UNIQUE],"
                + " c.name AS COLUMN_NAME, c.pk AS ORDINAL_POSITION FROM sqlite_master m, pragma_table_info(m.name) c WHERE c.pk > 0 AND" + UserTables
                + " UNION ALL SELECT m.name, il.name, 0, il.\"unique\", ii.name, ii.seqno + 1"
                + " FROM sqlite_master m, pragma_index_list(m.name) il, pragma_index_info(il.name) ii WHERE il.origin <> 'pk' AND" + UserTables,
        };

        private static readonly Dictionary<string, string> DateParts = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            ["year"] = "%Y", ["yy"] = "%Y", ["yyyy"] = "%Y", ["month"] = "%m", ["mm"] = "%m", ["m"] = "%m",
            ["day"] = "%d", ["dd"] = "%d", ["d"] = "%d", ["dayofyear"] = "%j", ["dy"] = "%j", ["y"] = "%j",
            ["hour"] = "%H", ["hh"] = "%H", ["minute"] = "%M", ["mi"] = "%M", ["n"] = "%M",
            ["second"] = "%S", ["ss"] = "%S", ["s"] = "%S",
        };

        // CONVERT styles of date values that the program uses (111 = yyyy/mm/dd) and their near kin.
        private static readonly Dictionary<string, string> DateStyles = new Dictionary<string, string>
        {
            ["111"] = "%Y/%m/%d", ["11"] = "%y/%m/%d", ["112"] = "%Y%m%d", ["12"] = "%y%m%d",
            ["120"] = "%Y-%m-%d %H:%M:%S", ["20"] = "%Y-%m-%d %H:%M:%S", ["23"] = "%Y-%m-%d", ["108"] = "%H:%M:%S", ["8"] = "%H:%M:%S",
        };

        internal static List<Token> Tokenize(string sql)
        {
            var list = new List<Token>();
            int i = 0, n = sql.Length;
            while (i < n)
            {
                char c = sql[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '-' && i + 1 < n && sql[i + 1] == '-')
                {
                    while (i < n && sql[i] != '\n') i++;
                    continue;
                }
                if (c == '/' && i + 1 < n && sql[i + 1] == '*')
                {
                    int e = sql.IndexOf("*/", i + 2, StringComparison.Ordinal);
                    i = e < 0 ? n : e + 2;
                    continue;
                }
                // N'…' (a Unicode literal in T-SQL) is a plain literal in SQLite.
                if ((c == 'N' || c == 'n') && i + 1 < n && sql[i + 1] == '\'') { i++; c = '\''; }
                int start = i;
                if (c == '\'')
                {
                    i++;
                    while (i < n && !(sql[i] == '\'' && (i + 1 >= n || sql[i + 1] != '\''))) i += sql[i] == '\'' ? 2 : 1;
                    i = Math.Min(i + 1, n);
                    list.Add(new Token(TokenKind.Text, sql.Substring(start, i - start)));
                }
                else if (c == '[' || c == '"')
                {
                    int e = sql.IndexOf(c == '[' ? ']' : '"', i + 1);
                    i = e < 0 ? n : e + 1;
                    list.Add(new Token(TokenKind.Quoted, sql.Substring(start, i - start)));
                }
                else if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(sql[i + 1])))
                {
                    while (i < n && (char.IsLetterOrDigit(sql[i]) || sql[i] == '.')) i++;
                    list.Add(new Token(TokenKind.Number, sql.Substring(start, i - start)));
                }
                else if (char.IsLetter(c) || c == '_' || c == '@' || c == '#')
                {
                    i++;
                    while (i < n && (char.IsLetterOrDigit(sql[i]) || sql[i] == '_' || sql[i] == '@' || sql[i] == '#')) i++;
                    list.Add(new Token(TokenKind.Word, sql.Substring(start, i - start)));
                }
                else
                {
                    string two = i + 1 < n ? sql.Substring(i, 2) : null;
                    string symbol = two != null && TwoCharSymbols.Contains(two) ? two : c.ToString();
                    i += symbol.Length;
                    list.Add(new Token(TokenKind.Symbol, symbol));
                }
            }
            return list;
        }

        internal static string Join(IEnumerable<Token> tokens) => string.Join(" ", tokens.Select(t => t.Text));

        /// <summary>Index of the ")" that closes the "(" at <paramref name="open"/>, or -1.</summary>
        internal static int Close(List<Token> t, int open)
        {
            int depth = 0;
            for (int i = open; i < t.Count; i++)
            {
                if (t[i].IsSymbol("(")) depth++;
                else if (t[i].IsSymbol(")") && --depth == 0) return i;
            }
            return -1;
        }

        /// <summary>Splits t[from, to) at the commas outside parentheses.</summary>
        internal static List<List<Token>> Split(List<Token> t, int from, int to)
        {
            var parts = new List<List<Token>> { new List<Token>() };
            int depth = 0;
            for (int i = from; i < to; i++)
            {
                if (t[i].IsSymbol("(")) depth++;
                else if (t[i].IsSymbol(")")) depth--;
                if (depth == 0 && t[i].IsSymbol(",")) parts.Add(new List<Token>());
                else parts[parts.Count - 1].Add(t[i]);
            }
            return parts;
        }

        internal static bool IsCharType(string type)
        {
            string name = type.Split('(')[0].Trim().ToUpperInvariant();
            return CharTypes.Contains(name) || name.StartsWith("NATIONAL", StringComparison.Ordinal);
        }

        /// <summary>Rewrites one T-SQL statement into SQLite's dialect, token by token.</summary>
        /// <param name="isText">Whether a column or parameter token holds text; "+" between texts becomes "||".</param>
        internal static List<Token> Rewrite(List<Token> t, Func<Token, bool> isText = null)
        {
            var o = new List<Token>();
            for (int i = 0; i < t.Count; i++)
            {
                Token k = t[i];
                bool call = k.Kind == TokenKind.Word && Functions.Contains(k.Text) && i + 1 < t.Count && t[i + 1].IsSymbol("(");
                int close = call ? Close(t, i + 1) : -1;
                List<List<Token>> args = close > 0 ? Split(t, i + 2, close) : null;

                // 'TRUE' and 'FALSE', in any letter case, become 1 and 0 wherever they stand. This
                // includes a text value compared with or written to a character column, where SQL
                // Server keeps the text.
                if (k.Kind == TokenKind.Text && (k.Text.Equals("'TRUE'", StringComparison.OrdinalIgnoreCase) || k.Text.Equals("'FALSE'", StringComparison.OrdinalIgnoreCase)))
                {
                    // A BIT column takes 'TRUE' and 'FALSE' in SQL Server; SQLite keeps them as 1 and 0.
                    o.Add(new Token(TokenKind.Number, k.Text.Length == 6 ? "1" : "0"));
                }
                else if ((k.Is("GETDATE") && close == i + 2) || k.Is("CURRENT_TIMESTAMP"))
                {
                    // SQLite's datetime('now','localtime') has whole seconds only, so GETDATE()
                    // and CURRENT_TIMESTAMP carry no fractional seconds here, unlike SQL Server's
                    // values.
                    o.Add(new Token(TokenKind.Word, "(datetime('now','localtime'))"));
                    if (close > 0) i = close;
                }
                else if (k.Is("@@IDENTITY"))
                {
                    // last_insert_rowid() gives the rowid of the connection's last insert even
                    // when that table has no identity column. In that case SQL Server's @@IDENTITY
                    // gives NULL.
                    o.Add(new Token(TokenKind.Word, "last_insert_rowid()"));
                }
                else if (k.Is("@@DATEFIRST"))
                {
                    // Sunday first, as SQL Server's default (us_english).
                    o.Add(new Token(TokenKind.Number, "7"));
                }
                else if (k.Is("INFORMATION_SCHEMA") && i + 2 < t.Count && t[i + 1].IsSymbol(".") && SchemaViews.ContainsKey(t[i + 2].Name))
                {
                    // Only TABLES, COLUMNS and INDEXES are built, each with a few of SQL Server
                    // Compact's columns (COLUMNS has no CHARACTER_MAXIMUM_LENGTH, for one). Any
                    // other INFORMATION_SCHEMA view is passed on as written, and SQLite has no
                    // such schema.
                    o.Add(new Token(TokenKind.Word, "(" + SchemaViews[t[i + 2].Name] + ") AS " + t[i + 2].Name.ToUpperInvariant()));
                    i += 2;
                }
                else if (k.Is("CONVERT") && args != null && args.Count >= 2)
                {
                    string type = Join(args[0]);
                    string style = args.Count > 2 ? Join(args[2]) : null;
                    List<Token> value = Rewrite(args[1], isText);
                    // A style that DateStyles lacks is dropped and the value is only cast, while
                    // SQL Server formats by that style. With no style, a date converted to text
                    // keeps the text the data file holds rather than SQL Server's default style 0
                    // ("Mar 31 2014 12:00AM").
                    if (style != null && DateStyles.ContainsKey(style) && IsCharType(type))
                        AddCall(o, "strftime", new Token(TokenKind.Text, "'" + DateStyles[style] + "'"), value);
                    else
                        AddCast(o, value, type);
                    i = close;
                }
                else if (k.Is("CAST") && args != null && args.Count == 1)
                {
                    int at = args[0].FindLastIndex(a => a.Is("AS"));
                    AddCast(o, Rewrite(args[0].GetRange(0, at), isText), Join(args[0].Skip(at + 1)));
                    i = close;
                }
                else if (k.Is("DATEPART") && args != null && args.Count == 2 && DateParts.ContainsKey(Join(args[0])))
                {
                    // Parts outside DateParts, dw and ms (week and quarter among them) leave
                    // DATEPART as written, and SQLite has no function of that name.
                    var part = new List<Token>();
                    AddCall(part, "strftime", new Token(TokenKind.Text, "'" + DateParts[Join(args[0])] + "'"), Rewrite(args[1], isText));
                    AddCast(o, part, "INTEGER");
                    i = close;
                }
                else if (k.Is("DATEPART") && args != null && args.Count == 2 && (Join(args[0]).Equals("dw", StringComparison.OrdinalIgnoreCase) || Join(args[0]).Equals("weekday", StringComparison.OrdinalIgnoreCase)))
                {
                    // 1 for Sunday to 7 for Saturday.
                    var day = new List<Token>();
                    // Sunday is always 1 here, and @@DATEFIRST is always 7. In SQL Server both
                    // follow the session's SET DATEFIRST.
                    AddCall(day, "strftime", new Token(TokenKind.Text, "'%w'"), Rewrite(args[1], isText));
                    o.Add(new Token(TokenKind.Symbol, "("));
                    AddCast(o, day, "INTEGER");
                    o.Add(new Token(TokenKind.Word, "+ 1 )"));
                    i = close;
                }
                else if (k.Is("DATEPART") && args != null && args.Count == 2 && (Join(args[0]).Equals("ms", StringComparison.OrdinalIgnoreCase) || Join(args[0]).Equals("millisecond", StringComparison.OrdinalIgnoreCase)))
                {
                    var seconds = new List<Token>();
                    AddCall(seconds, "strftime", new Token(TokenKind.Text, "'%f'"), Rewrite(args[1], isText));
                    o.Add(new Token(TokenKind.Word, "CAST ( round ( " + Join(seconds) + " * 1000 ) % 1000 AS INTEGER )"));
                    i = close;
                }
                else if (k.Is("DATEADD") && args != null && args.Count == 3)
                {
                    // Date arithmetic is done by the ce_dateadd function (DateAddFunction) on the connection.
                    var rest = Rewrite(args[1], isText);
                    rest.Add(new Token(TokenKind.Symbol, ","));
                    rest.AddRange(Rewrite(args[2], isText));
                    AddCall(o, "ce_dateadd", new Token(TokenKind.Text, "'" + Join(args[0]) + "'"), rest);
                    i = close;
                }
                else if (k.IsSymbol("+") && isText != null && o.Count > 0 && i + 1 < t.Count && (IsTextOperand(o, o.Count - 1, isText) || IsTextOperand(t, i + 1, isText)))
                {
                    // T-SQL joins strings with "+", SQLite with "||".
                    o.Add(new Token(TokenKind.Symbol, "||"));
                }
                else if (k.Is("LEN") && args != null && args.Count == 1)
                {
                    // LEN does not count trailing blanks.
                    var trimmed = new List<Token>();
                    AddCall(trimmed, "rtrim", null, Rewrite(args[0], isText));
                    AddCall(o, "length", null, trimmed);
                    i = close;
                }
                else if (k.Is("ISNULL") && call)
                {
                    // SQL Server's ISNULL converts the replacement to the first argument's type,
                    // so ISNULL on a VARCHAR(2) column with 'abcdef' gives 'ab'. SQLite's ifnull
                    // returns the replacement whole.
                    o.Add(new Token(TokenKind.Word, "ifnull"));
                }
                else if (k.Is("COUNT_BIG") && call)
                {
                    o.Add(new Token(TokenKind.Word, "count"));
                }
                else if (k.Is("SUBSTRING") && call)
                {
                    // SQLite's substr counts a negative start from the end of the string, so
                    // SUBSTRING('abc', -1, 3) gives 'c' here but 'a' in SQL Server.
                    o.Add(new Token(TokenKind.Word, "substr"));
                }
                else
                {
                    o.Add(k);
                }
            }
            MoveTopToLimit(o);
            return o;
        }

        /// <summary>Whether the operand that ends (before "+") or starts (after it) at t[at] is text.</summary>
        private static bool IsTextOperand(List<Token> t, int at, Func<Token, bool> isText)
        {
            Token k = t[at];
            if (k.Kind == TokenKind.Text) return true;
            if (k.IsSymbol(")"))
            {
                int depth = 0, open = at;
                for (; open >= 0; open--)
                {
                    if (t[open].IsSymbol(")")) depth++;
                    else if (t[open].IsSymbol("(") && --depth == 0) break;
                }
                return open > 0 && (TextFunctions.Contains(t[open - 1].Text) || (t[open - 1].Is("CAST") && t[at - 1].Text == "AS TEXT"));
            }
            if (k.IsSymbol("(")) return at + 1 < t.Count && IsTextOperand(t, at + 1, isText);
            if (at + 1 < t.Count && t[at + 1].IsSymbol("(")) return TextFunctions.Contains(k.Text);
            if (at + 2 < t.Count && t[at + 1].IsSymbol(".")) k = t[at + 2];
            return (k.Kind == TokenKind.Word || k.Kind == TokenKind.Quoted) && isText(k);
        }

        private static void AddCall(List<Token> o, string function, Token first, List<Token> value)
        {
            o.Add(new Token(TokenKind.Word, function));
            o.Add(new Token(TokenKind.Symbol, "("));
            if (first != null)
            {
                o.Add(first);
                o.Add(new Token(TokenKind.Symbol, ","));
            }
            o.AddRange(value);
            o.Add(new Token(TokenKind.Symbol, ")"));
        }

        private static void AddCast(List<Token> o, List<Token> value, string type)
        {
            string name = type.Split('(')[0].Trim().ToUpperInvariant();
            // Any character type becomes TEXT whatever its length, so CAST('abcdef' AS
            // NVARCHAR(3)) keeps all six characters where SQL Server gives 'abc'. DECIMAL(p, s)
            // becomes NUMERIC with no rounding to s places.
            string target =
                IsCharType(name) || name.Contains("DATE") || name == "UNIQUEIDENTIFIER" ? "TEXT"
                : name == "FLOAT" || name == "REAL" ? "REAL"
                : name.EndsWith("INT", StringComparison.Ordinal) || name == "BIT" || name == "INTEGER" ? "INTEGER"
                : name.Contains("MONEY") || name == "DECIMAL" || name == "NUMERIC" ? "NUMERIC"
                : type;
            if (target == "TEXT" && name.Contains("DATE") && value.Count > 0 && (value[0].Kind == TokenKind.Text || value[0].Is("strftime")))
            {
                // A date written as text ('2014/03/31') becomes a date as the data file keeps it.
                var dashed = new List<Token>();
                AddCall(dashed, "replace", null, value);
                dashed.Insert(dashed.Count - 1, new Token(TokenKind.Word, ", '/', '-'"));
                AddCall(o, "datetime", null, dashed);
                return;
            }
            o.Add(new Token(TokenKind.Word, "CAST"));
            o.Add(new Token(TokenKind.Symbol, "("));
            o.AddRange(value);
            o.Add(new Token(TokenKind.Word, "AS " + target));
            o.Add(new Token(TokenKind.Symbol, ")"));
        }

        /// <summary>SELECT [DISTINCT] TOP (n) … becomes SELECT [DISTINCT] … LIMIT n at the end of that SELECT.</summary>
        private static void MoveTopToLimit(List<Token> t)
        {
            for (int i = t.Count - 1; i > 0; i--)
            {
                if (!t[i].Is("TOP") || !(t[i - 1].Is("SELECT") || t[i - 1].Is("DISTINCT") || t[i - 1].Is("ALL"))) continue;
                int end = t[i + 1].IsSymbol("(") ? Close(t, i + 1) : i + 1;
                string count = Join(t.GetRange(i + 1, end - i));
                t.RemoveRange(i, end - i + 1);
                int depth = 0, at = i;
                for (; at < t.Count; at++)
                {
                    if (t[at].IsSymbol("(")) depth++;
                    else if (t[at].IsSymbol(")") && --depth < 0) break;
                    else if (depth == 0 && (t[at].IsSymbol(";") || t[at].Is("UNION") || t[at].Is("EXCEPT") || t[at].Is("INTERSECT"))) break;
                }
                t.Insert(at, new Token(TokenKind.Word, "LIMIT " + count));
                if (at + 1 < t.Count && !t[at + 1].IsSymbol(")") && !t[at + 1].IsSymbol(";"))
                {
                    // A member of UNION / EXCEPT / INTERSECT takes its LIMIT inside a subquery.
                    t.Insert(at + 1, new Token(TokenKind.Symbol, ")"));
                    t.Insert(t[i - 1].Is("SELECT") ? i - 1 : i - 2, new Token(TokenKind.Word, "SELECT * FROM ("));
                }
            }
        }

        /// <summary>
        /// Adds the RTRIM collation to character columns of a column definition (name, type, rest),
        /// so that '001' and '001  ' compare equal as they do in SQL Server.
        /// </summary>
        internal static List<Token> ColumnDefinition(List<Token> def)
        {
            if (def.Count < 2 || def[0].Is("PRIMARY") || def[0].Is("CONSTRAINT") || def[0].Is("UNIQUE")
                || def[0].Is("FOREIGN") || def[0].Is("CHECK") || !IsCharType(def[1].Name) || def.Any(d => d.Is("COLLATE")))
                return def;
            // SQLite's RTRIM collation is binary apart from trailing blanks, so 'abc' and 'ABC'
            // still compare unequal. SQL Server's usual case-insensitive collations treat them as
            // equal.
            var o = new List<Token>(def) { new Token(TokenKind.Word, "COLLATE RTRIM") };
            return o;
        }

        /// <summary>CREATE TABLE t ( … ): each column definition as <see cref="ColumnDefinition"/>.</summary>
        internal static List<Token> CreateTable(List<Token> t)
        {
            int open = t.FindIndex(x => x.IsSymbol("("));
            int close = open < 0 ? -1 : Close(t, open);
            if (close < 0) return t;
            var o = t.GetRange(0, open + 1);
            var parts = Split(t, open + 1, close);
            Identity(parts);
            for (int p = 0; p < parts.Count; p++)
            {
                if (p > 0) o.Add(new Token(TokenKind.Symbol, ","));
                o.AddRange(ColumnDefinition(parts[p]));
            }
            o.AddRange(t.Skip(close));
            string pad = PadTriggers(t[open - 1].Name, parts.Where(d => d.Count > 1).Select(d => new KeyValuePair<string, string>(d[0].Name, Join(d.Skip(1)))));
            if (pad.Length > 0) o.Add(new Token(TokenKind.Word, "; " + pad));
            return o;
        }

        /// <summary>
        /// Triggers that pad each NCHAR(n) / CHAR(n) column (name, type) of the table with blanks to n after every
        /// INSERT and every UPDATE of such a column, as SQL Server keeps fixed-width text ('' is kept as n blanks);
        /// "" when it has none.
        /// </summary>
        internal static string PadTriggers(string table, IEnumerable<KeyValuePair<string, string>> columns)
        {
            var names = new List<string>();
            var set = new List<string>();
            foreach (var c in columns)
            {
                string[] type = c.Value.Split('(', ')');
                string name = type[0].Trim().ToUpperInvariant();
                if ((name == "NCHAR" || name == "CHAR") && type.Length > 1 && int.TryParse(type[1], out int n))
                {
                    names.Add("[" + c.Key + "]");
                    // max(n, length) keeps a value longer than n whole. SQL Server refuses such a
                    // value as too long for the column.
                    set.Add("[" + c.Key + "] = substr([" + c.Key + "] || '" + new string(' ', n) + "', 1, max(" + n + ", length([" + c.Key + "])))");
                }
            }
            if (set.Count == 0) return "";
            string pad = " BEGIN UPDATE [" + table + "] SET " + string.Join(", ", set) + " WHERE rowid = NEW.rowid; END";
            return "CREATE TRIGGER [" + table + "_ce_pad] AFTER INSERT ON [" + table + "]" + pad
                + "; CREATE TRIGGER [" + table + "_ce_repad] AFTER UPDATE OF " + string.Join(", ", names) + " ON [" + table + "]" + pad;
        }

        /// <summary>
        /// A column "c INT IDENTITY(1,1)" that is the primary key becomes SQLite's numbered key
        /// "c INTEGER PRIMARY KEY AUTOINCREMENT" (@@IDENTITY gives the number last given).
        /// </summary>
        private static void Identity(List<List<Token>> parts)
        {
            List<Token> col = parts.FirstOrDefault(d => d.Count > 1 && d.Any(k => k.Is("IDENTITY")));
            if (col == null) return;
            int at = col.FindIndex(k => k.Is("IDENTITY"));
            // The seed and step of IDENTITY(seed, step) are dropped. AUTOINCREMENT numbers from 1
            // by steps of 1, each time one past the largest rowid the table has used. An IDENTITY
            // column that is not the primary key just loses IDENTITY and is not numbered at all.
            col.RemoveRange(at, at + 1 < col.Count && col[at + 1].IsSymbol("(") ? Close(col, at + 1) - at + 1 : 1);
            List<Token> key = parts.FirstOrDefault(d => d.Count > 0 && (d[0].Is("PRIMARY") || d[0].Is("CONSTRAINT")) && d.Any(k => k.Is("PRIMARY")));
            bool inline = col.Any(k => k.Is("PRIMARY"));
            bool alone = key != null && key.Count(k => k.Kind == TokenKind.Word || k.Kind == TokenKind.Quoted) == (key[0].Is("CONSTRAINT") ? 5 : 3)
                && key.Any(k => k.Name.Equals(col[0].Name, StringComparison.OrdinalIgnoreCase));
            if (!inline && !alone) return;
            int length = col.Count > 2 && col[2].IsSymbol("(") ? Close(col, 2) : 1;
            col.RemoveRange(1, length);
            col.Insert(1, new Token(TokenKind.Word, "INTEGER"));
            col.RemoveAll(k => k.Is("PRIMARY") || k.Is("KEY"));
            col.Add(new Token(TokenKind.Word, "PRIMARY KEY AUTOINCREMENT"));
            if (alone) parts.Remove(key);
        }

        private static readonly string[] DateFormats =
        {
            "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
            "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd", "yyyyMMdd",
        };

        internal static DateTime ParseDate(string text) =>
            DateTime.ParseExact(text.Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None);

        /// <summary>A date as the data file keeps it, so that equal dates compare equal as text.</summary>
        internal static string Format(DateTime value) =>
            value.ToString(value.Millisecond == 0 ? "yyyy-MM-dd HH:mm:ss" : "yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture);
    }
}
