// Stand-in for Microsoft SQL Server: T-SQL DDL (CREATE/ALTER/DROP TABLE, VIEW, INDEX) turned into SQLite DDL.
// Column types are kept as declared types "T_<TYPE>" so results carry the T-SQL types; IDENTITY becomes
// INTEGER PRIMARY KEY AUTOINCREMENT; text columns compare without case (COLLATE NOCASE).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    /// <summary>
    /// Turns parsed T-SQL DDL into SQLite DDL run through the Engine. Run picks the handler from
    /// the first two words, treating UNIQUE, CLUSTERED and NONCLUSTERED as INDEX. Column reads each
    /// column definition into a ColumnDef, and ColumnSql writes it back as SQLite column text.
    /// Since SQLite cannot change a column's default, SetDefault edits the table's stored CREATE
    /// text in sqlite_master and bumps schema_version. Tables whose names start with # are also
    /// tracked in the frame's state as temp tables.
    /// </summary>
    internal static class Ddl
    {
        public static void Run(Engine e, List<Node> n, Frame f)
        {
            string verb = n[0].T.Up;
            string what = n.Count > 1 && n[1].T != null ? n[1].T.Up : "";
            int i = 2;
            if (what == "UNIQUE" || what == "CLUSTERED" || what == "NONCLUSTERED")
            {
                while (i < n.Count && !n[i].IsWord("INDEX")) i++;
                what = "INDEX"; i++;
            }
            switch (verb + " " + what)
            {
                case "CREATE TABLE": CreateTable(e, n, f); return;
                case "ALTER TABLE": AlterTable(e, n, f); return;
                case "CREATE VIEW": case "ALTER VIEW":
                    {
                        string name = Engine.NameAfter(n, 2);
                        int asAt = TSql.IndexOfWord(n, "AS", 2);
                        var select = n.Skip(asAt + 1).ToList();
                        if (verb == "ALTER") e.ExecDdl("DROP VIEW IF EXISTS " + Q(name));
                        e.ExecDdl("CREATE VIEW " + Q(name) + " AS " + TSql.Emit(e.Rewriter.Rewrite(select)));
                        return;
                    }
                case "CREATE INDEX": CreateIndex(e, n, i, n[1].IsWord("UNIQUE")); return;
                case "DROP TABLE": case "DROP VIEW": case "DROP INDEX": case "DROP PROC": case "DROP PROCEDURE": case "DROP FUNCTION": case "DROP TRIGGER":
                    {
                        bool ifExists = n.Count > 3 && n[2].IsWord("IF") && n[3].IsWord("EXISTS");
                        int k = ifExists ? 4 : 2;
                        var names = TSql.SplitCommas(n.Skip(k).ToList());
                        foreach (var nm in names)
                        {
                            string name = Engine.NameOrNull(nm, 0);
                            if (name == null) continue;
                            // A dropped trigger is skipped with no existence check, whereas SQL
                            // Server raises an error for a missing trigger when IF EXISTS is
                            // absent.
                            if (what == "PROC" || what == "PROCEDURE" || what == "FUNCTION")
                            {
                                if (!e.HasRoutine(name) && !ifExists) throw new SqlError(3701, "Cannot drop the procedure '" + name + "', because it does not exist or you do not have permission.");
                                e.DropRoutine(name);
                            }
                            else if (what == "TRIGGER") { }
                            else if (what == "INDEX")
                            {
                                // DROP INDEX table.name / name ON table
                                var parts = nm.Where(x => x.T != null && (x.T.Kind == TokKind.Word || x.T.Kind == TokKind.Ident) && !x.IsWord("ON")).Select(x => x.T.Text).Where(x => !x.Equals("dbo", StringComparison.OrdinalIgnoreCase)).ToList();
                                string idx = parts.Count >= 2 ? (nm.Any(x => x.IsWord("ON")) ? parts[1] + "_" + parts[0] : parts[0] + "_" + parts[1]) : parts[0];
                                e.ExecDdl("DROP INDEX IF EXISTS " + Q(idx));
                            }
                            else
                            {
                                if (name.StartsWith("#")) f.State.TempTables.Remove(name);
                                e.ExecDdl("DROP " + (what == "VIEW" ? "VIEW" : "TABLE") + (ifExists ? " IF EXISTS " : " ") + Q(name));
                            }
                        }
                        return;
                    }
                case "CREATE SCHEMA": case "CREATE USER": case "CREATE LOGIN": case "CREATE ROLE": case "CREATE TYPE": case "CREATE DATABASE":
                case "ALTER DATABASE": case "ALTER USER": case "ALTER LOGIN": case "ALTER ROLE": case "ALTER AUTHORIZATION": case "DROP USER": case "DROP LOGIN": case "DROP SCHEMA":
                case "ALTER INDEX": case "CREATE STATISTICS": case "DROP STATISTICS": case "CREATE FULLTEXT": case "DROP CONSTRAINT":
                    // These statements do nothing here and raise no error, whereas SQL Server
                    // creates, changes or drops the object they name.
                    return;
            }
            throw new SqlError(156, "'" + verb + " " + what + "' is not supported by the SQL Server stand-in.");
        }

        public static string Q(string name) { return "\"" + name.Replace("\"", "\"\"") + "\""; }

        private sealed class ColumnDef
        {
            public string Name, Type, Default, Computed;
            public bool NotNull, Pk, Unique, Identity;
            public long Seed = 1;
        }

        private static void CreateTable(Engine e, List<Node> n, Frame f)
        {
            string name = Engine.NameAfter(n, 2);
            var g = n.FirstOrDefault(x => x.IsParen);
            if (g == null) throw new SqlError(102, "Incorrect syntax near '" + name + "'.");
            var cols = new List<ColumnDef>();
            var pk = new List<string>();
            var uniques = new List<List<string>>();
            foreach (var def in TSql.SplitCommas(g.Kids))
            {
                if (def.Count == 0) continue;
                int i = 0;
                if (def[0].IsWord("CONSTRAINT")) i = 2;
                if (i < def.Count && (def[i].IsWord("PRIMARY") || def[i].IsWord("UNIQUE") || def[i].IsWord("FOREIGN") || def[i].IsWord("CHECK") || def[i].IsWord("INDEX")))
                {
                    var cl = def.Skip(i).FirstOrDefault(x => x.IsParen);
                    var list = cl == null ? new List<string>() : TSql.SplitCommas(cl.Kids).Select(c => c.Count > 0 ? c[0].Name : "").ToList();
                    // FOREIGN KEY, CHECK and INDEX table constraints are parsed past and dropped,
                    // so nothing enforces them as SQL Server would.
                    if (def[i].IsWord("PRIMARY")) pk = list;
                    else if (def[i].IsWord("UNIQUE")) uniques.Add(list);
                    continue;
                }
                cols.Add(Column(e, def));
            }
            var identity = cols.FirstOrDefault(c => c.Identity);
            var sb = new StringBuilder();
            bool temp = name.StartsWith("#");
            sb.Append(temp ? "CREATE TEMP TABLE " : "CREATE TABLE ").Append(Q(name)).Append(" (");
            bool first = true;
            foreach (var c in cols)
            {
                if (!first) sb.Append(", ");
                first = false;
                sb.Append(ColumnSql(c, identity != null));
            }
            if (pk.Count > 0)
            {
                if (identity == null) sb.Append(", PRIMARY KEY (").Append(string.Join(", ", pk.Select(Q))).Append(")");
                else if (!(pk.Count == 1 && pk[0].Equals(identity.Name, StringComparison.OrdinalIgnoreCase))) uniques.Add(pk);
            }
            foreach (var u in uniques) if (u.Count > 0) sb.Append(", UNIQUE (").Append(string.Join(", ", u.Select(Q))).Append(")");
            sb.Append(")");
            e.ExecDdl(sb.ToString());
            if (temp) f.State.TempTables.Add(name);
            if (identity != null && identity.Seed != 1)
                e.ExecDdl("INSERT INTO sqlite_sequence(name, seq) VALUES ('" + name.Replace("'", "''") + "', " + (identity.Seed - 1).ToString(CultureInfo.InvariantCulture) + ")");
        }

        private static string ColumnSql(ColumnDef c, bool tableHasIdentity, bool forAlter = false)
        {
            var sb = new StringBuilder(Q(c.Name));
            if (c.Identity) return sb.Append(" INTEGER PRIMARY KEY AUTOINCREMENT").ToString();
            if (c.Computed != null) return sb.Append(" ").Append(c.Type ?? "").Append(" GENERATED ALWAYS AS (").Append(c.Computed).Append(") VIRTUAL").ToString();
            sb.Append(' ').Append(c.Type);
            if (Types.IsTextType(c.Type)) sb.Append(" COLLATE NOCASE");
            if (c.NotNull && !(forAlter && c.Default == null)) sb.Append(" NOT NULL");
            if (c.Default != null) sb.Append(" DEFAULT (").Append(c.Default).Append(")");
            if (!forAlter)
            {
                if (c.Pk && !tableHasIdentity) sb.Append(" PRIMARY KEY");
                else if (c.Pk || c.Unique) sb.Append(" UNIQUE");
            }
            return sb.ToString();
        }

        private static ColumnDef Column(Engine e, List<Node> def)
        {
            var c = new ColumnDef { Name = def[0].Name };
            int i = 1;
            if (i < def.Count && def[i].IsWord("AS"))
            {
                c.Computed = TSql.Emit(e.Rewriter.Rewrite(def.Skip(i + 1).Where(x => !x.IsWord("PERSISTED")).ToList()));
                c.Type = "";
                return c;
            }
            var type = new List<Node>();
            if (i < def.Count) { type.Add(def[i]); i++; }
            if (i < def.Count && def[i].IsOp(".")) { type.Clear(); type.Add(def[i + 1]); i += 2; }
            if (i < def.Count && def[i].IsParen) { type.Add(def[i]); i++; }
            c.Type = Types.Declared(TSql.Plain(type));
            while (i < def.Count)
            {
                var x = def[i];
                if (x.IsWord("IDENTITY"))
                {
                    c.Identity = true; i++;
                    if (i < def.Count && def[i].IsParen)
                    {
                        var args = TSql.SplitCommas(def[i].Kids);
                        long seed;
                        // Only the seed is read: an IDENTITY increment other than 1 is ignored,
                        // while SQL Server steps by it.
                        if (args.Count > 0 && long.TryParse(TSql.Plain(args[0]), out seed)) c.Seed = seed;
                        i++;
                    }
                    continue;
                }
                if (x.IsWord("NOT") && i + 1 < def.Count && def[i + 1].IsWord("NULL")) { c.NotNull = true; i += 2; continue; }
                if (x.IsWord("NOT") && i + 1 < def.Count && def[i + 1].IsWord("FOR")) { i += 3; continue; }
                if (x.IsWord("NULL")) { i++; continue; }
                if (x.IsWord("CONSTRAINT")) { i += 2; continue; }
                if (x.IsWord("PRIMARY")) { c.Pk = true; i += 2; continue; }
                if (x.IsWord("UNIQUE")) { c.Unique = true; i++; continue; }
                if (x.IsWord("CLUSTERED") || x.IsWord("NONCLUSTERED") || x.IsWord("ROWGUIDCOL") || x.IsWord("SPARSE") || x.IsWord("ASC") || x.IsWord("DESC")) { i++; continue; }
                if (x.IsWord("DEFAULT"))
                {
                    i++;
                    var expr = new List<Node>();
                    while (i < def.Count && (def[i].IsOp("-") || def[i].IsOp("+"))) expr.Add(def[i++]);
                    if (i < def.Count) { expr.Add(def[i]); i++; }
                    if (i < def.Count && def[i].IsParen && expr.Count > 0 && expr[expr.Count - 1].T != null && expr[expr.Count - 1].T.Kind == TokKind.Word) { expr.Add(def[i]); i++; }
                    c.Default = TSql.Emit(e.Rewriter.Rewrite(expr));
                    continue;
                }
                // REFERENCES clauses are skipped, so the foreign key is not enforced as it is in
                // SQL Server.
                if (x.IsWord("REFERENCES"))
                {
                    i += 2;
                    if (i < def.Count && def[i].IsParen) i++;
                    while (i + 1 < def.Count && def[i].IsWord("ON")) { i += 2; if (i < def.Count && (def[i].IsWord("NULL") || def[i].IsWord("DEFAULT") || def[i].IsWord("ACTION"))) i++; }
                    continue;
                }
                if (x.IsWord("FOREIGN")) { i += 2; continue; }
                if (x.IsWord("CHECK")) { i++; if (i < def.Count && def[i].IsParen) i++; continue; }
                // A column's COLLATE clause is skipped, so the column keeps the comparison
                // ColumnSql gives its type rather than the declared collation SQL Server uses.
                if (x.IsWord("COLLATE")) { i += 2; continue; }
                if (x.IsWord("WITH") || x.IsWord("ON")) { i += 2; continue; }
                i++;
            }
            return c;
        }

        private static void AlterTable(Engine e, List<Node> n, Frame f)
        {
            string table = Engine.NameAfter(n, 2);
            int i = 3;
            while (i < n.Count && (n[i].IsOp(".") || n[i - 1].IsOp("."))) i++;
            // WITH CHECK / NOCHECK forms are ignored: the constraint is neither added nor enabled
            // or disabled as in SQL Server.
            if (i < n.Count && (n[i].IsWord("WITH") || n[i].IsWord("NOCHECK") || n[i].IsWord("CHECK")))
            {
                // WITH [NO]CHECK ADD CONSTRAINT ... / [NO]CHECK CONSTRAINT ...: constraints are not kept
                return;
            }
            if (i >= n.Count) return;
            var rest = n.Skip(i + 1).ToList();
            if (n[i].IsWord("ADD"))
            {
                foreach (var def in TSql.SplitCommas(rest))
                {
                    if (def.Count == 0) continue;
                    var d = def;
                    if (d[0].IsWord("COLUMN")) d = d.Skip(1).ToList();
                    if (d[0].IsWord("CONSTRAINT") || d[0].IsWord("PRIMARY") || d[0].IsWord("UNIQUE") || d[0].IsWord("FOREIGN") || d[0].IsWord("CHECK") || d[0].IsWord("DEFAULT"))
                    {
                        AddConstraint(e, table, d);
                        continue;
                    }
                    var c = Column(e, d);
                    // SQL Server can add an IDENTITY column to an existing table; this stub
                    // refuses.
                    if (c.Identity) throw new SqlError(156, "ALTER TABLE ADD of an IDENTITY column is not supported by the SQL Server stand-in.");
                    bool constantDefault = c.Default == null || IsConstant(c.Default);
                    // A NOT NULL column added without a constant default is made nullable here,
                    // whereas SQL Server refuses such an ADD on a table that has rows.
                    var add = new ColumnDef { Name = c.Name, Type = c.Type, NotNull = c.NotNull && c.Default != null && constantDefault, Default = constantDefault ? c.Default : null, Computed = c.Computed };
                    e.ExecDdl("ALTER TABLE " + Q(table) + " ADD COLUMN " + ColumnSql(add, true, true));
                    if (!constantDefault)
                    {
                        // Existing rows receive the default here even for a nullable column,
                        // whereas SQL Server leaves them NULL unless WITH VALUES is given.
                        e.ExecDdl("UPDATE " + Q(table) + " SET " + Q(c.Name) + " = (" + c.Default + ")");
                        SetDefault(e, table, c.Name, c.Default);
                    }
                }
                return;
            }
            if (n[i].IsWord("DROP"))
            {
                var d = rest;
                if (d.Count > 0 && d[0].IsWord("COLUMN"))
                {
                    foreach (var col in TSql.SplitCommas(d.Skip(1).ToList()))
                        if (col.Count > 0) e.ExecDdl("ALTER TABLE " + Q(table) + " DROP COLUMN " + Q(col[0].Name));
                }
                return; // DROP CONSTRAINT: constraints are not kept
            }
            // The column keeps its declared type and nullability, whereas SQL Server changes them
            // and converts the stored values.
            if (n[i].IsWord("ALTER")) return; // ALTER COLUMN: SQLite keeps any value in any column
            throw new SqlError(156, "This ALTER TABLE form is not supported by the SQL Server stand-in.");
        }

        private static bool IsConstant(string sql)
        {
            var s = sql.Trim();
            while (s.StartsWith("(") && s.EndsWith(")")) s = s.Substring(1, s.Length - 2).Trim();
            double d;
            return s.StartsWith("'") || s.Equals("NULL", StringComparison.OrdinalIgnoreCase) || double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, out d);
        }

        /// <summary>ALTER TABLE t ADD [CONSTRAINT x] DEFAULT (expr) FOR col | PRIMARY KEY | UNIQUE (...) | FOREIGN KEY | CHECK.</summary>
        private static void AddConstraint(Engine e, string table, List<Node> d)
        {
            int i = 0;
            if (d[0].IsWord("CONSTRAINT")) i = 2;
            if (i >= d.Count) return;
            if (d[i].IsWord("DEFAULT"))
            {
                int forAt = TSql.IndexOfWord(d, "FOR", i);
                if (forAt < 0) return;
                var expr = d.Skip(i + 1).Take(forAt - i - 1).ToList();
                SetDefault(e, table, d[forAt + 1].Name, TSql.Emit(e.Rewriter.Rewrite(expr)));
                return;
            }
            if (d[i].IsWord("UNIQUE") || d[i].IsWord("PRIMARY"))
            {
                var cl = d.Skip(i).FirstOrDefault(x => x.IsParen);
                if (cl == null) return;
                var cols = TSql.SplitCommas(cl.Kids).Select(c => Q(c[0].Name));
                string idx = table + "_" + (i == 2 ? d[1].Name : "uq_" + string.Join("_", TSql.SplitCommas(cl.Kids).Select(c => c[0].Name)));
                try { e.ExecDdl("CREATE UNIQUE INDEX IF NOT EXISTS " + Q(idx) + " ON " + Q(table) + " (" + string.Join(", ", cols) + ")"); }
                catch (SqlError ex) { Console.Error.WriteLine("SqlServer stand-in: " + ex.Message); }
            }
            // FOREIGN KEY / CHECK: not kept
        }

        /// <summary>Sets a column DEFAULT by editing the table's stored definition (SQLite has no ALTER COLUMN).</summary>
        private static void SetDefault(Engine e, string table, string column, string expr)
        {
            string sql = Convert.ToString(e.ScalarRaw("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = '" + table.Replace("'", "''") + "' COLLATE NOCASE"));
            if (string.IsNullOrEmpty(sql)) throw new SqlError(4902, "Cannot find the object \"" + table + "\" because it does not exist or you do not have permissions.");
            string qc = Q(column);
            int at = IndexOfColumn(sql, qc);
            if (at < 0) throw new SqlError(207, "Invalid column name '" + column + "'.");
            int end = EndOfColumnDef(sql, at);
            string colDef = sql.Substring(at, end - at);
            int dp = colDef.IndexOf(" DEFAULT (", StringComparison.Ordinal);
            if (dp >= 0) colDef = colDef.Substring(0, dp) + colDef.Substring(EndOfParen(colDef, dp + 9));
            colDef = colDef.TrimEnd() + " DEFAULT (" + expr + ")";
            string newSql = sql.Substring(0, at) + colDef + sql.Substring(end);
            long ver = Convert.ToInt64(e.ScalarRaw("PRAGMA schema_version"));
            e.ExecDdl("PRAGMA writable_schema=ON");
            try
            {
                e.ExecDdl("UPDATE sqlite_master SET sql = '" + newSql.Replace("'", "''") + "' WHERE type = 'table' AND name = '" + table.Replace("'", "''") + "' COLLATE NOCASE");
                e.ExecDdl("PRAGMA schema_version=" + (ver + 1));
            }
            finally { e.ExecDdl("PRAGMA writable_schema=OFF"); }
        }

        private static int IndexOfColumn(string sql, string qc)
        {
            int p = 0;
            while ((p = sql.IndexOf(qc, p, StringComparison.OrdinalIgnoreCase)) >= 0)
            {
                string before = sql.Substring(0, p).TrimEnd();
                if (before.EndsWith("(") || before.EndsWith(",")) return p;
                p += qc.Length;
            }
            return -1;
        }

        private static int EndOfColumnDef(string sql, int at)
        {
            int depth = 0; bool inStr = false;
            for (int i = at; i < sql.Length; i++)
            {
                char ch = sql[i];
                if (ch == '\'') inStr = !inStr;
                if (inStr) continue;
                if (ch == '(') depth++;
                else if (ch == ')') { if (depth == 0) return i; depth--; }
                else if (ch == ',' && depth == 0) return i;
            }
            return sql.Length;
        }

        private static int EndOfParen(string s, int open)
        {
            int depth = 0; bool inStr = false;
            for (int i = open; i < s.Length; i++)
            {
                char ch = s[i];
                if (ch == '\'') inStr = !inStr;
                if (inStr) continue;
                if (ch == '(') depth++;
                else if (ch == ')') { depth--; if (depth == 0) return i + 1; }
            }
            return s.Length;
        }

        private static void CreateIndex(Engine e, List<Node> n, int i, bool unique)
        {
            string idx = n[i].Name;
            int on = TSql.IndexOfWord(n, "ON", i);
            string table = Engine.NameAfter(n, on + 1);
            var cl = n.Skip(on + 1).FirstOrDefault(x => x.IsParen);
            if (cl == null) return;
            var cols = TSql.SplitCommas(cl.Kids).Select(c => Q(c[0].Name) + (c.Any(x => x.IsWord("DESC")) ? " DESC" : ""));
            int where = TSql.IndexOfWord(n, "WHERE", on);
            string filter = "";
            if (where > 0)
            {
                var w = n.Skip(where + 1).TakeWhile(x => !x.IsWord("WITH") && !x.IsWord("ON")).ToList();
                filter = " WHERE " + TSql.Emit(e.Rewriter.Rewrite(w));
            }
            e.ExecDdl("CREATE " + (unique ? "UNIQUE " : "") + "INDEX IF NOT EXISTS " + Q(table + "_" + idx) + " ON " + Q(table) + " (" + string.Join(", ", cols) + ")" + filter);
        }
    }
}
