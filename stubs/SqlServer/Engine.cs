// Stand-in for Microsoft SQL Server: runs T-SQL batches against a SQLite file (Mono.Data.Sqlite).
// Control flow (DECLARE/SET/IF/WHILE/BEGIN..END/RETURN/EXEC), procedures and functions of db/ are
// interpreted here; single statements are rewritten by TSql.cs and run by SQLite.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Mono.Data.Sqlite;

namespace SqlServerStandIn
{
    public sealed class SessionState
    {
        public string Database = "master";
        public bool NoCount;
        public int TranCount;
        public long TranDescriptor;
        public long LastIdentity;
        public long RowCount;
        public int Spid;
        public string LastError;
        public int LastErrorNumber;
        public readonly List<string> TempTables = new List<string>();
    }

    internal sealed class Routine
    {
        public string Name;
        public bool IsFunction;
        public readonly List<RoutineParam> Params = new List<RoutineParam>();
        public List<Node> Body;        // statements
        public List<Node> InlineTable; // RETURNS TABLE AS RETURN (select)
        public string ReturnType;
        public List<Stmt> Stmts;       // Body, parsed once
    }

    internal sealed class RoutineParam
    {
        public string Name, Type;
        public List<Node> Default;
        public bool Output;
    }

    internal sealed class Stmt
    {
        public string Kind; // sql, block, if, while, try
        public List<Node> Nodes;
        public Stmt Then, Else;
        public List<Stmt> Block, Catch;
    }

    internal sealed class Frame
    {
        public Dictionary<string, object> Vars;
        public SessionState State;
        public IResultSink Sink;
        public bool Returned, Break, Continue;
        public object ReturnValue;
        public readonly Dictionary<string, string> Types = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

        /// <summary>Sets a variable, converted to its declared type.</summary>
        public void Set(string name, object value)
        {
            string type;
            Vars[name] = Types.TryGetValue(name, out type) ? Functions.ToType(type, value) : value;
        }
    }

    internal sealed class NullSink : IResultSink
    {
        public void Rows(IList<ResultColumn> cols, IList<object[]> rows) { }
        public void Count(int curCmd, long rows) { }
        public void Print(string message) { }
        public void TransactionBegun(long descriptor) { }
        public void TransactionEnded(long descriptor, bool committed) { }
    }

    internal sealed class RowSet
    {
        public List<string> Names = new List<string>();
        public List<string> DeclTypes = new List<string>();
        public List<object[]> Rows = new List<object[]>();
        public long Affected;
        public bool HasColumns;
    }

    public sealed class Engine : IDisposable
    {
        private readonly SqliteConnection conn;
        private readonly object gate = new object();
        private readonly Rewriter rw;
        private readonly Dictionary<string, Routine> routines = new Dictionary<string, Routine>(StringComparer.OrdinalIgnoreCase);
        private Dictionary<string, List<KeyValuePair<string, string>>> tables;
        private Dictionary<string, HashSet<string>> colTypes;
        private long nextDescriptor = 1;

        [ThreadStatic] internal static Engine Current;
        [ThreadStatic] internal static Frame CurrentFrame;
        [ThreadStatic] internal static Exception UdfError;

        public Engine(string dbFile, string schemaDir)
        {
            bool isNew = !File.Exists(dbFile) || new FileInfo(dbFile).Length == 0;
            Functions.RegisterAll();
            conn = new SqliteConnection("Data Source=" + dbFile + ";Version=3;");
            conn.Open();
            rw = new Rewriter(this);
            Exec("PRAGMA journal_mode=WAL");
            Exec("PRAGMA synchronous=OFF");
            Exec("CREATE TABLE IF NOT EXISTS __routines(name TEXT PRIMARY KEY COLLATE NOCASE, def TEXT)");
            CatalogViews();
            lock (gate)
            {
                Current = this;
                using (var cmd = new SqliteCommand("SELECT def FROM __routines", conn))
                using (var r = cmd.ExecuteReader())
                    while (r.Read()) DefineRoutine(TSql.Parse(r.GetString(0), true), false);
                if (isNew && schemaDir != null && Directory.Exists(schemaDir)) LoadSchema(schemaDir);
                FillParameters();
            }
        }

        /// <summary>INFORMATION_SCHEMA views over SQLite's catalog and the routines kept here.</summary>
        private void CatalogViews()
        {
            Exec("CREATE TEMP TABLE IF NOT EXISTS __is_parameters(SPECIFIC_CATALOG TEXT, SPECIFIC_SCHEMA TEXT, SPECIFIC_NAME TEXT COLLATE NOCASE, ORDINAL_POSITION INTEGER, PARAMETER_MODE TEXT, PARAMETER_NAME TEXT COLLATE NOCASE)");
            // The catalog and schema columns are fixed strings for every routine in this stub, and
            // a routine counts as a function only when its stored text starts with CREATE
            // FUNCTION. SQL Server reports each routine's real database and schema.
            Exec("CREATE TEMP VIEW IF NOT EXISTS __is_routines AS SELECT 'SPM' AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS SPECIFIC_NAME, name AS ROUTINE_NAME, CASE WHEN def LIKE 'CREATE FUNCTION%' THEN 'FUNCTION' ELSE 'PROCEDURE' END AS ROUTINE_TYPE FROM __routines");
            Exec("CREATE TEMP VIEW IF NOT EXISTS __is_tables AS SELECT 'SPM' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name COLLATE NOCASE AS TABLE_NAME, CASE type WHEN 'table' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE '!_!_%' ESCAPE '!'");
            Exec("CREATE TEMP VIEW IF NOT EXISTS __is_columns AS SELECT 'SPM' AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name COLLATE NOCASE AS TABLE_NAME, p.name COLLATE NOCASE AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.\"notnull\" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE, lower(CASE WHEN p.type = 'INTEGER' THEN 'int' WHEN instr(p.type, '(') > 0 THEN substr(p.type, 3, instr(p.type, '(') - 3) WHEN p.type LIKE '%!_MAX' ESCAPE '!' THEN substr(p.type, 3, length(p.type) - 6) ELSE substr(p.type, 3) END) AS DATA_TYPE FROM sqlite_master m, pragma_table_info(m.name) p WHERE m.type IN ('table','view') AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE '!_!_%' ESCAPE '!'");
        }

        private void FillParameters()
        {
            Exec("DELETE FROM __is_parameters");
            foreach (var r in routines.Values) AddParameters(r);
        }

        private void AddParameters(Routine r)
        {
            using (var cmd = new SqliteCommand("DELETE FROM __is_parameters WHERE SPECIFIC_NAME = @n", conn)) { cmd.Parameters.AddWithValue("@n", r.Name); cmd.ExecuteNonQuery(); }
            for (int k = 0; k < r.Params.Count; k++)
                using (var cmd = new SqliteCommand("INSERT INTO __is_parameters VALUES ('SPM', 'dbo', @n, @o, @m, @p)", conn))
                {
                    cmd.Parameters.AddWithValue("@n", r.Name);
                    cmd.Parameters.AddWithValue("@o", k + 1);
                    cmd.Parameters.AddWithValue("@m", r.Params[k].Output ? "INOUT" : "IN");
                    cmd.Parameters.AddWithValue("@p", r.Params[k].Name);
                    cmd.ExecuteNonQuery();
                }
        }

        public void Dispose()
        {
            lock (gate) { try { conn.Close(); } catch { } }
        }

        private void Exec(string sql)
        {
            using (var cmd = new SqliteCommand(sql, conn)) cmd.ExecuteNonQuery();
        }

        private void LoadSchema(string dir)
        {
            var state = new SessionState { Spid = 1 };
            var sink = new NullSink();
            Exec("BEGIN");
            foreach (var file in Directory.GetFiles(dir, "*.sql").OrderBy(f => Path.GetFileName(f), StringComparer.Ordinal))
            {
                var text = File.ReadAllText(file);
                // Batches are split on GO lines here. SQL Server itself does not know GO; client
                // tools split scripts on it. A failing batch is only written to the error stream,
                // and loading goes on with the next one.
                var batches = System.Text.RegularExpressions.Regex.Split(text, @"^\s*GO\s*;?\s*$", System.Text.RegularExpressions.RegexOptions.Multiline | System.Text.RegularExpressions.RegexOptions.IgnoreCase);
                foreach (var b in batches)
                {
                    if (b.Trim().Length == 0) continue;
                    try { RunBatch(state, sink, b, null); }
                    catch (Exception e)
                    {
                        Console.Error.WriteLine("SqlServer stand-in: " + Path.GetFileName(file) + ": " + e.Message + "\n  in: " + Shorten(b));
                    }
                }
            }
            Exec("COMMIT");
        }

        private static string Shorten(string s) { s = s.Trim(); return s.Length > 200 ? s.Substring(0, 200) + "..." : s; }

        // ---------------- entry points (one request at a time) ----------------

        internal void ExecuteBatch(SessionState state, IResultSink sink, string sql, Dictionary<string, object> vars)
        {
            lock (gate) { UdfError = null; RunBatch(state, sink, sql, vars); }
        }

        private void RunBatch(SessionState state, IResultSink sink, string sql, Dictionary<string, object> vars)
        {
            var saved = CurrentFrame; var savedEngine = Current;
            Current = this;
            var f = new Frame { Vars = vars ?? new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), State = state, Sink = sink };
            if (vars != null && !(vars.Comparer is StringComparer)) f.Vars = new Dictionary<string, object>(vars, StringComparer.OrdinalIgnoreCase);
            try
            {
                CurrentFrame = f;
                var nodes = TSql.Parse(sql);
                if (IsRoutineDefinition(nodes)) { DefineRoutine(nodes, true); return; }
                var stmts = ParseStatements(nodes);
                RunStatements(stmts, f);
                if (vars != null && !ReferenceEquals(vars, f.Vars)) foreach (var kv in f.Vars) vars[kv.Key] = kv.Value;
            }
            finally { CurrentFrame = saved; Current = savedEngine; }
        }

        internal int ExecuteProcedure(SessionState state, IResultSink sink, string name, List<KeyValuePair<string, object>> args, Dictionary<string, object> outVars)
        {
            lock (gate)
            {
                var saved = CurrentFrame; var savedEngine = Current;
                Current = this;
                try
                {
                    var caller = new Frame { Vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), State = state, Sink = sink };
                    CurrentFrame = caller;
                    // Only the last part of a dotted name is kept, so database and schema
                    // qualifiers are dropped. SQL Server resolves those parts and fails when they
                    // name another object.
                    string proc = LastPart(name);
                    var result = CallProcedure(proc, args.Select(a => new ProcArg { Name = string.IsNullOrEmpty(a.Key) ? null : a.Key, Value = a.Value, Output = true }).ToList(), caller, outVars);
                    return result;
                }
                finally { CurrentFrame = saved; Current = savedEngine; }
            }
        }

        private static string LastPart(string name)
        {
            var parts = name.Split('.');
            return parts[parts.Length - 1].Trim('[', ']', '"');
        }

        internal void Reset(SessionState state, bool endTransaction)
        {
            lock (gate)
            {
                if (endTransaction && state.TranCount > 0)
                {
                    Undo(state);
                    state.TranCount = 0;
                }
                foreach (var t in state.TempTables) { try { Exec("DROP TABLE IF EXISTS temp.\"" + t + "\""); } catch { } }
                state.TempTables.Clear();
                state.NoCount = false;
            }
        }

        // ---------------- transactions ----------------
        // All sessions share one SQLite connection; each open transaction is a savepoint "t<spid>" on a stack.
        // A session that commits under another session's newer savepoint is released once that one ends.

        private readonly List<SessionState> txStack = new List<SessionState>();
        private readonly HashSet<SessionState> pendingCommit = new HashSet<SessionState>();

        private static string Sp(SessionState s) { return "\"t" + s.Spid + "\""; }

        /// <summary>How long a transaction waits for another session's transaction to end before it nests in it.</summary>
        public static int TransactionWaitMs = 1000;

        private void Unwind()
        {
            try { UnwindStack(); }
            finally { if (txStack.Count == 0) System.Threading.Monitor.PulseAll(gate); }
        }

        private void UnwindStack()
        {
            while (txStack.Count > 0 && pendingCommit.Contains(txStack[txStack.Count - 1]))
            {
                var top = txStack[txStack.Count - 1];
                txStack.RemoveAt(txStack.Count - 1);
                pendingCommit.Remove(top);
                try { Exec("RELEASE " + Sp(top)); } catch (SqliteException) { }
            }
        }

        private void Undo(SessionState state)
        {
            int at = txStack.IndexOf(state);
            if (at < 0) return;
            // Rolling back to this session's savepoint also discards every savepoint pushed after
            // it, including those of other sessions that began later and nested inside it. In SQL
            // Server, one session's rollback never touches another session's transaction.
            try { Exec("ROLLBACK TO " + Sp(state)); Exec("RELEASE " + Sp(state)); } catch (SqliteException) { }
            for (int k = txStack.Count - 1; k >= at; k--) { pendingCommit.Remove(txStack[k]); txStack.RemoveAt(k); }
            Unwind();
        }

        internal void BeginTransaction(SessionState state, IResultSink sink)
        {
            lock (gate)
            {
                if (state.TranCount == 0)
                {
                    if (state.Spid == 0) state.Spid = (int)nextDescriptor;
                    // let another session's transaction end first (a session of the same thread would wait in vain: go on after a while)
                    var until = DateTime.UtcNow.AddMilliseconds(TransactionWaitMs);
                    // While another session holds a transaction, a new one waits at most
                    // TransactionWaitMs and then nests inside that one's savepoint. SQL Server
                    // gives each session its own transaction and blocks only on conflicting locks,
                    // without a time limit unless one is set.
                    while (txStack.Count > 0 && DateTime.UtcNow < until)
                        System.Threading.Monitor.Wait(gate, until - DateTime.UtcNow);
                    Exec("SAVEPOINT " + Sp(state));
                    txStack.Add(state);
                    state.TranDescriptor = nextDescriptor++;
                    sink.TransactionBegun(state.TranDescriptor);
                }
                state.TranCount++;
            }
        }

        internal void CommitTransaction(SessionState state, IResultSink sink)
        {
            lock (gate)
            {
                if (state.TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
                state.TranCount--;
                if (state.TranCount == 0)
                {
                    // If a newer savepoint of another session is still on the stack, this
                    // session's work is only marked and is released when that savepoint ends. A
                    // COMMIT in SQL Server makes the session's work durable at once, whatever
                    // other sessions do.
                    if (txStack.Contains(state)) { pendingCommit.Add(state); Unwind(); }
                    sink.TransactionEnded(state.TranDescriptor, true);
                }
            }
        }

        internal void RollbackTransaction(SessionState state, IResultSink sink, string savepoint)
        {
            lock (gate)
            {
                if (state.TranCount == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
                if (!string.IsNullOrEmpty(savepoint))
                {
                    // Any name that is not a savepoint made by SAVE in this session rolls back the
                    // whole transaction. SQL Server accepts only a savepoint name or the outer
                    // transaction's name and raises an error for any other name.
                    try { Exec("ROLLBACK TO \"s" + state.Spid + "_" + savepoint + "\""); return; } catch (SqliteException) { }
                }
                Undo(state);
                state.TranCount = 0;
                sink.TransactionEnded(state.TranDescriptor, false);
            }
        }

        internal void SaveTransaction(SessionState state, string name)
        {
            // There is no check for an open transaction here, so SQLite's SAVEPOINT simply starts
            // one. SQL Server refuses SAVE TRANSACTION outside a transaction with error 628.
            lock (gate) Exec("SAVEPOINT \"s" + state.Spid + "_" + name + "\"");
        }

        // ---------------- statement parsing ----------------

        private static readonly HashSet<string> StartWords = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "SELECT","INSERT","UPDATE","DELETE","DECLARE","SET","IF","ELSE","BEGIN","END","WHILE","EXEC","EXECUTE","RETURN","PRINT",
            "CREATE","ALTER","DROP","TRUNCATE","RAISERROR","THROW","COMMIT","ROLLBACK","SAVE","USE","GRANT","DENY","REVOKE","BREAK",
            "CONTINUE","GOTO","OPEN","CLOSE","FETCH","DEALLOCATE","WAITFOR","MERGE"
        };

        private List<Stmt> ParseStatements(List<Node> nodes)
        {
            int i = 0;
            var r = new List<Stmt>();
            while (i < nodes.Count)
            {
                if (nodes[i].IsOp(";")) { i++; continue; }
                r.Add(ParseStmt(nodes, ref i));
            }
            return r;
        }

        private Stmt ParseStmt(List<Node> n, ref int i)
        {
            while (i < n.Count && n[i].IsOp(";")) i++;
            if (i >= n.Count) return new Stmt { Kind = "block", Block = new List<Stmt>() };
            var x = n[i];
            if (x.IsWord("BEGIN") && !(i + 1 < n.Count && (n[i + 1].IsWord("TRAN") || n[i + 1].IsWord("TRANSACTION") || n[i + 1].IsWord("DISTRIBUTED"))))
            {
                if (i + 1 < n.Count && n[i + 1].IsWord("TRY"))
                {
                    i += 2;
                    var body = ParseUntilEnd(n, ref i, "TRY");
                    List<Stmt> katch = new List<Stmt>();
                    if (i + 1 < n.Count && n[i].IsWord("BEGIN") && n[i + 1].IsWord("CATCH")) { i += 2; katch = ParseUntilEnd(n, ref i, "CATCH"); }
                    return new Stmt { Kind = "try", Block = body, Catch = katch };
                }
                i++;
                return new Stmt { Kind = "block", Block = ParseUntilEnd(n, ref i, null) };
            }
            if (x.IsWord("IF") || x.IsWord("WHILE"))
            {
                i++;
                int st = i;
                while (i < n.Count && !IsStart(n, i, n[st])) i++;
                var s = new Stmt { Kind = x.IsWord("IF") ? "if" : "while", Nodes = n.GetRange(st, i - st) };
                s.Then = ParseStmt(n, ref i);
                int save = i;
                while (i < n.Count && n[i].IsOp(";")) i++;
                if (s.Kind == "if" && i < n.Count && n[i].IsWord("ELSE")) { i++; s.Else = ParseStmt(n, ref i); }
                else i = save;
                return s;
            }
            int start = i;
            i++;
            while (i < n.Count && !n[i].IsOp(";") && !IsStart(n, i, n[start], start)) i++;
            return new Stmt { Kind = "sql", Nodes = n.GetRange(start, i - start) };
        }

        private List<Stmt> ParseUntilEnd(List<Node> n, ref int i, string endWord)
        {
            var r = new List<Stmt>();
            while (i < n.Count)
            {
                if (n[i].IsOp(";")) { i++; continue; }
                if (n[i].IsWord("END"))
                {
                    i++;
                    if (endWord != null && i < n.Count && n[i].IsWord(endWord)) i++;
                    return r;
                }
                r.Add(ParseStmt(n, ref i));
            }
            return r;
        }

        private bool IsStart(List<Node> n, int i, Node first, int stmtStart = -1)
        {
            var x = n[i];
            if (x.T == null || x.T.Kind != TokKind.Word || !StartWords.Contains(x.T.Text)) return false;
            var prev = i > 0 ? n[i - 1] : null;
            string u = x.T.Up;
            string f = first.T != null ? first.T.Up : "";
            if (prev != null && prev.IsWord("ON") && (u == "DELETE" || u == "UPDATE")) return false;
            if (prev != null && (prev.IsWord("DELETE") || prev.IsWord("UPDATE")) && u == "SET" && f != "UPDATE") return false;
            if (u == "SELECT")
            {
                if (prev != null && (prev.IsWord("UNION") || prev.IsWord("ALL") || prev.IsWord("EXCEPT") || prev.IsWord("INTERSECT"))) return false;
                if ((f == "INSERT" || f == "WITH" || f == "DECLARE") && stmtStart >= 0 && !HasWordBetween(n, stmtStart, i, "SELECT", "VALUES")) return false;
                if ((f == "CREATE" || f == "ALTER") && stmtStart >= 0) return false;
            }
            if ((u == "EXEC" || u == "EXECUTE") && f == "INSERT" && stmtStart >= 0 && !HasWordBetween(n, stmtStart, i, "SELECT", "VALUES")) return false;
            if (u == "SET" && f == "UPDATE" && stmtStart >= 0 && !HasWordBetween(n, stmtStart, i, "SET", null)) return false;
            if ((u == "ALTER" || u == "DROP" || u == "CREATE") && i + 1 < n.Count && (n[i + 1].IsWord("COLUMN") || n[i + 1].IsWord("CONSTRAINT"))) return false;
            if (u == "DROP" && f == "ALTER" && i + 1 < n.Count && !(n[i + 1].IsWord("TABLE") || n[i + 1].IsWord("VIEW") || n[i + 1].IsWord("PROCEDURE") || n[i + 1].IsWord("PROC") || n[i + 1].IsWord("FUNCTION") || n[i + 1].IsWord("INDEX"))) return false;
            return true;
        }

        private static bool HasWordBetween(List<Node> n, int from, int to, string a, string b)
        {
            for (int k = from + 1; k < to; k++) if (n[k].IsWord(a) || (b != null && n[k].IsWord(b))) return true;
            return false;
        }

        // ---------------- statement execution ----------------

        private void RunStatements(List<Stmt> stmts, Frame f)
        {
            foreach (var s in stmts)
            {
                if (f.Returned || f.Break || f.Continue) return;
                RunStmt(s, f);
            }
        }

        private void RunStmt(Stmt s, Frame f)
        {
            switch (s.Kind)
            {
                case "block": RunStatements(s.Block, f); return;
                case "if":
                    if (Truth(s.Nodes, f)) RunStmt(s.Then, f);
                    else if (s.Else != null) RunStmt(s.Else, f);
                    return;
                case "while":
                    {
                        int guard = 0;
                        while (!f.Returned && Truth(s.Nodes, f))
                        {
                            RunStmt(s.Then, f);
                            if (f.Break) { f.Break = false; break; }
                            f.Continue = false;
                            // A loop that passes one million iterations is stopped with error
                            // 50000 in this stub. SQL Server sets no limit on WHILE iterations.
                            if (++guard > 1000000) throw new SqlError(50000, "WHILE loop runs away.");
                        }
                        return;
                    }
                case "try":
                    // Only SqlError reaches the CATCH block here, so any other exception skips it
                    // and propagates. SQL Server's CATCH takes every error with severity above 10
                    // that does not close the connection.
                    try { RunStatements(s.Block, f); }
                    catch (SqlError e)
                    {
                        f.State.LastError = e.Message; f.State.LastErrorNumber = e.Number;
                        RunStatements(s.Catch, f);
                    }
                    return;
            }
            RunSimple(s.Nodes, f);
        }

        private bool Truth(List<Node> cond, Frame f)
        {
            var q = new List<Node> { Node.W("SELECT"), new Node(new List<Node> { Node.W("WHEN") }.Concat(cond).Concat(new[] { Node.W("THEN"), Node.N("1"), Node.W("ELSE"), Node.N("0") }).ToList(), true) };
            var rs = Query(q, f);
            return rs.Rows.Count > 0 && Convert.ToInt64(rs.Rows[0][0]) == 1;
        }

        internal object Scalar(List<Node> expr, Frame f)
        {
            var q = new List<Node> { Node.W("SELECT") };
            q.AddRange(expr);
            var rs = Query(q, f);
            return rs.Rows.Count > 0 ? rs.Rows[0][0] : DBNull.Value;
        }

        private void RunSimple(List<Node> n, Frame f)
        {
            if (n.Count == 0) return;
            string w = n[0].T != null ? n[0].T.Up : Rewriter.IsSelectGroup(n[0]) ? "SELECT" : "";
            switch (w)
            {
                case "SELECT": case "WITH": RunSelect(n, f); return;
                case "INSERT": RunInsert(n, f); return;
                case "UPDATE": RunUpdate(n, f); return;
                case "DELETE": RunDelete(n, f); return;
                case "MERGE": throw new SqlError(156, "MERGE is not supported by the SQL Server stand-in.");
                case "DECLARE": RunDeclare(n, f); return;
                case "SET": RunSet(n, f); return;
                case "EXEC": case "EXECUTE": RunExec(n, f); return;
                case "RETURN":
                    f.ReturnValue = n.Count > 1 ? Scalar(n.Skip(1).ToList(), f) : null;
                    f.Returned = true; return;
                case "BREAK": f.Break = true; return;
                case "CONTINUE": f.Continue = true; return;
                case "PRINT": f.Sink.Print(Convert.ToString(Scalar(n.Skip(1).ToList(), f), CultureInfo.InvariantCulture)); return;
                case "RAISERROR": RunRaiserror(n, f); return;
                case "THROW":
                    {
                        // A bare THROW rethrows the session's last recorded error, or 50000 with
                        // an empty message if there is none. SQL Server allows a bare THROW only
                        // inside a CATCH block.
                        if (n.Count == 1) throw new SqlError(f.State.LastErrorNumber == 0 ? 50000 : f.State.LastErrorNumber, f.State.LastError ?? "");
                        var args = TSql.SplitCommas(n.Skip(1).ToList());
                        int num = Convert.ToInt32(Scalar(args[0], f));
                        // The state argument is ignored, and any number is accepted. SQL Server
                        // requires all three arguments and an error number of 50000 or more.
                        throw new SqlError(num, Convert.ToString(Scalar(args[1], f)));
                    }
                case "BEGIN":
                    if (n.Count > 1 && n[1].IsWord("DISTRIBUTED")) { }
                    // BEGIN DISTRIBUTED TRANSACTION opens an ordinary local transaction here,
                    // unlike SQL Server, which enlists a distributed coordinator.
                    BeginTransaction(f.State, f.Sink); return;
                case "COMMIT": CommitTransaction(f.State, f.Sink); return;
                case "ROLLBACK":
                    {
                        string sp = n.Count > 2 ? n[2].Name : (n.Count == 2 && !n[1].IsWord("TRAN") && !n[1].IsWord("TRANSACTION") && !n[1].IsWord("WORK") ? n[1].Name : null);
                        RollbackTransaction(f.State, f.Sink, sp);
                        return;
                    }
                case "SAVE": SaveTransaction(f.State, n[n.Count - 1].Name); return;
                case "TRUNCATE":
                    {
                        string t = NameAfter(n, 2);
                        RunSqlite(new List<Node> { Node.W("DELETE"), Node.W("FROM"), new Node(new Tok(TokKind.Ident, t)) }, f);
                        try { Exec("DELETE FROM sqlite_sequence WHERE name = '" + t.Replace("'", "''") + "'"); } catch (SqliteException) { }
                        return;
                    }
                case "CREATE": case "ALTER": case "DROP": Ddl.Run(this, n, f); return;
                // These statements are accepted and do nothing here. USE leaves
                // SessionState.Database unchanged, permissions are not kept, and WAITFOR returns
                // at once instead of waiting as SQL Server does.
                case "USE": case "GRANT": case "DENY": case "REVOKE": case "WAITFOR": return;
                case "OPEN": case "CLOSE": case "FETCH": case "DEALLOCATE": case "GOTO":
                    throw new SqlError(156, "Cursors and GOTO are not supported by the SQL Server stand-in.");
            }
            throw new SqlError(102, "Incorrect syntax near '" + TSql.Emit(n.Take(3).ToList()) + "'.");
        }

        internal static string NameAfter(List<Node> n, int i)
        {
            var name = NameOrNull(n, i);
            if (name == null) throw new SqlError(102, "Incorrect syntax near '" + (i < n.Count ? TSql.Emit(new List<Node> { n[i] }) : TSql.Emit(n)) + "'.");
            return name;
        }

        internal static string NameOrNull(List<Node> n, int i)
        {
            string name = null;
            while (i < n.Count)
            {
                if (n[i].T == null) break;
                if (n[i].T.Kind == TokKind.Word || n[i].T.Kind == TokKind.Ident) name = n[i].T.Text; else break;
                if (i + 1 < n.Count && n[i + 1].IsOp(".")) { i += 2; continue; }
                break;
            }
            return name;
        }

        private void RunRaiserror(List<Node> n, Frame f)
        {
            var args = n.Count > 1 && n[1].IsParen ? TSql.SplitCommas(n[1].Kids) : TSql.SplitCommas(n.Skip(1).ToList());
            string msg = Convert.ToString(Scalar(args[0], f), CultureInfo.InvariantCulture);
            // The first argument is always taken as message text, so a numeric message id is
            // printed as a number rather than looked up in SQL Server's message catalog. The state
            // argument is ignored; SQL Server requires it.
            int sev = args.Count > 1 ? Convert.ToInt32(Scalar(args[1], f)) : 16;
            var values = args.Skip(3).Select(a => Scalar(a, f)).ToList();
            int vi = 0;
            // Each format specifier is replaced by the plain text of the next argument, ignoring
            // flags, width and precision, and becomes empty when arguments run out. SQL Server
            // applies the width and precision and checks argument types.
            msg = System.Text.RegularExpressions.Regex.Replace(msg, @"%[-+ 0#]*\d*(?:\.\d+)?(?:l|h|I64)?[sdiuxXo]", m => vi < values.Count ? Convert.ToString(values[vi++], CultureInfo.InvariantCulture) : "");
            if (sev <= 10) { f.Sink.Print(msg); return; }
            // The raised number is always 50000, and severity is capped at 16. In SQL Server,
            // severity 19 and above needs WITH LOG, and 20 and above ends the connection.
            throw new SqlError(50000, msg, (byte)Math.Min(sev, 16));
        }

        private void RunDeclare(List<Node> n, Frame f)
        {
            foreach (var part in TSql.SplitCommas(n.Skip(1).ToList()))
            {
                if (part.Count == 0 || part[0].T == null || part[0].T.Kind != TokKind.Var) continue;
                if (part.Count > 1 && (part[1].IsWord("CURSOR") || part[1].IsWord("TABLE") || (part.Count > 2 && part[2].IsWord("TABLE"))))
                    throw new SqlError(156, "Cursors and table variables are not supported by the SQL Server stand-in.");
                int eq = part.FindIndex(x => x.IsOp("="));
                object v = DBNull.Value;
                if (eq > 0) v = Scalar(part.Skip(eq + 1).ToList(), f);
                var type = eq > 0 ? part.Skip(1).Take(eq - 1).ToList() : part.Skip(1).ToList();
                if (type.Count > 0 && type[0].IsWord("AS")) type.RemoveAt(0);
                f.Types[part[0].T.Text] = TSql.Plain(type);
                f.Set(part[0].T.Text, v);
            }
        }

        private void RunSet(List<Node> n, Frame f)
        {
            if (n.Count > 1 && n[1].T != null && n[1].T.Kind == TokKind.Var)
            {
                string name = n[1].T.Text;
                if (n.Count < 3) throw new SqlError(102, "Incorrect syntax near '" + name + "'.");
                string op = n[2].T != null ? n[2].T.Text : "=";
                var expr = n.Skip(3).ToList();
                if (op != "=")
                {
                    var e = new List<Node> { n[1], Node.O(op.Substring(0, 1)), Node.Paren(expr) };
                    expr = e;
                }
                if (!f.Vars.ContainsKey(name)) throw new SqlError(137, "Must declare the scalar variable \"" + name + "\".");
                f.Set(name, Scalar(expr, f));
                return;
            }
            if (n.Count > 2 && n[1].IsWord("NOCOUNT")) { f.State.NoCount = n[2].IsWord("ON"); return; }
            // SET options (ANSI_NULLS, QUOTED_IDENTIFIER, DATEFORMAT, XACT_ABORT, IDENTITY_INSERT, TRANSACTION ISOLATION LEVEL...) have no effect here
        }

        internal sealed class ProcArg { public string Name; public object Value; public bool Output; public string Var; }

        private void RunExec(List<Node> n, Frame f)
        {
            int i = 1;
            if (i < n.Count && n[i].IsParen)
            {
                string sql = Convert.ToString(Scalar(n[i].Kids, f), CultureInfo.InvariantCulture);
                // Temporary tables made inside the dynamic batch are kept in the session until
                // Reset. In SQL Server, a temporary table created in EXEC of a string is dropped
                // when that batch ends.
                RunBatch(f.State, f.Sink, sql, null);
                return;
            }
            string retVar = null;
            if (i + 1 < n.Count && n[i].T != null && n[i].T.Kind == TokKind.Var && n[i + 1].IsOp("=")) { retVar = n[i].T.Text; i += 2; }
            string name = NameAfter(n, i);
            while (i < n.Count && n[i].T != null && (n[i].T.Kind == TokKind.Word || n[i].T.Kind == TokKind.Ident || n[i].IsOp("."))) { i++; if (i < n.Count && !n[i].IsOp(".") && !(n[i - 1].IsOp("."))) break; }
            var argNodes = n.Skip(i).ToList();
            var args = new List<ProcArg>();
            if (argNodes.Count > 0)
                foreach (var a in TSql.SplitCommas(argNodes))
                {
                    var parts = a.ToList();
                    var pa = new ProcArg();
                    if (parts.Count > 0 && (parts[parts.Count - 1].IsWord("OUTPUT") || parts[parts.Count - 1].IsWord("OUT"))) { pa.Output = true; parts.RemoveAt(parts.Count - 1); }
                    if (parts.Count > 2 && parts[0].T != null && parts[0].T.Kind == TokKind.Var && parts[1].IsOp("=")) { pa.Name = parts[0].T.Text; parts = parts.Skip(2).ToList(); }
                    if (parts.Count == 1 && parts[0].T != null && parts[0].T.Kind == TokKind.Var) pa.Var = parts[0].T.Text;
                    if (parts.Count == 1 && parts[0].IsWord("DEFAULT")) pa.Value = null;
                    else pa.Value = Scalar(parts, f);
                    if (pa.Value == null) pa.Value = Missing;
                    args.Add(pa);
                }
            if (string.Equals(name, "sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                var vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                // The parameter definition string is ignored, and values are bound by name without
                // their declared types. Values written back go into this local dictionary only, so
                // OUTPUT parameters never reach the caller as they do in SQL Server.
                foreach (var a in args.Skip(2)) vars[a.Name ?? ""] = a.Value;
                RunBatch(f.State, f.Sink, Convert.ToString(args[0].Value), vars);
                return;
            }
            var outs = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            int rc = CallProcedure(name, args, f, outs);
            foreach (var a in args) if (a.Output && a.Var != null && outs.ContainsKey(a.Name ?? a.Var)) f.Vars[a.Var] = outs[a.Name ?? a.Var];
            if (retVar != null) f.Vars[retVar] = (long)rc;
        }

        internal static readonly object Missing = new object();

        private int CallProcedure(string name, List<ProcArg> args, Frame caller, Dictionary<string, object> outs)
        {
            Routine r;
            if (!routines.TryGetValue(name, out r) || r.IsFunction)
            {
                // Any unknown name beginning with sp_ returns 0 without doing anything. SQL Server
                // runs its real system procedures and raises error 2812 for names that do not
                // exist.
                if (name.StartsWith("sp_", StringComparison.OrdinalIgnoreCase)) return 0; // system procedures: nothing to do here
                throw new SqlError(2812, "Could not find stored procedure '" + name + "'.");
            }
            var f = new Frame { Vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), State = caller.State, Sink = caller.Sink };
            BindParams(r, args, f, caller);
            var saved = CurrentFrame;
            CurrentFrame = f;
            bool noCount = f.State.NoCount;
            int temps = f.State.TempTables.Count;
            try { RunStatements(r.Stmts ?? (r.Stmts = ParseStatements(r.Body)), f); }
            finally
            {
                CurrentFrame = saved;
                f.State.NoCount = noCount;
                // temporary tables made by a procedure end with it
                while (f.State.TempTables.Count > temps)
                {
                    var t = f.State.TempTables[f.State.TempTables.Count - 1];
                    f.State.TempTables.RemoveAt(f.State.TempTables.Count - 1);
                    try { Exec("DROP TABLE IF EXISTS temp.\"" + t.Replace("\"", "\"\"") + "\""); } catch (SqliteException) { }
                }
            }
            for (int k = 0; k < r.Params.Count; k++)
                if (r.Params[k].Output)
                {
                    // return by position and by name
                    outs[r.Params[k].Name] = f.Vars[r.Params[k].Name];
                    if (k < args.Count && args[k].Name == null && args[k].Var != null) outs[args[k].Var] = f.Vars[r.Params[k].Name];
                }
            return f.ReturnValue == null || f.ReturnValue is DBNull ? 0 : Convert.ToInt32(f.ReturnValue);
        }

        private void BindParams(Routine r, List<ProcArg> args, Frame f, Frame caller)
        {
            for (int k = 0; k < r.Params.Count; k++)
            {
                var p = r.Params[k];
                ProcArg a = args.FirstOrDefault(x => x.Name != null && string.Equals(x.Name, p.Name, StringComparison.OrdinalIgnoreCase));
                if (a == null && k < args.Count && args[k].Name == null) a = args[k];
                object v;
                // Here a function argument that is left out takes the parameter's default as a
                // procedure argument would. SQL Server requires every function argument and
                // applies a default only when the caller writes DEFAULT.
                if (a != null && a.Value != Missing) v = a.Value;
                else if (p.Default != null) v = Scalar(p.Default, caller);
                else if (r.IsFunction && a != null) v = DBNull.Value;
                else throw new SqlError(201, "Procedure or function '" + r.Name + "' expects parameter '" + p.Name + "', which was not supplied.");
                if (p.Type != null) f.Types[p.Name] = p.Type;
                f.Set(p.Name, v);
            }
        }

        /// <summary>A scalar function of db/ called from SQL (see Functions.Udf).</summary>
        internal object CallFunction(string name, object[] args)
        {
            Routine r;
            if (!routines.TryGetValue(name, out r)) throw new SqlError(4121, "Cannot find either column \"dbo\" or the user-defined function \"dbo." + name + "\".");
            var caller = CurrentFrame ?? new Frame { Vars = new Dictionary<string, object>(), State = new SessionState(), Sink = new NullSink() };
            var f = new Frame { Vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase), State = caller.State, Sink = new NullSink() };
            BindParams(r, args.Select(a => new ProcArg { Value = a }).ToList(), f, caller);
            var saved = CurrentFrame;
            CurrentFrame = f;
            try { RunStatements(r.Stmts ?? (r.Stmts = ParseStatements(r.Body)), f); }
            finally { CurrentFrame = saved; }
            return Functions.ToType(r.ReturnType, f.ReturnValue ?? DBNull.Value);
        }

        internal bool IsFunction(string name)
        {
            Routine r;
            return routines.TryGetValue(name, out r) && r.IsFunction && r.InlineTable == null;
        }

        internal bool IsTableFunction(string name, out Routine r)
        {
            return routines.TryGetValue(name, out r) && r.IsFunction && r.InlineTable != null;
        }

        // ---------------- routines (CREATE PROCEDURE / FUNCTION) ----------------

        private static bool IsRoutineDefinition(List<Node> n)
        {
            return n.Count > 1 && (n[0].IsWord("CREATE") || n[0].IsWord("ALTER")) &&
                (n[1].IsWord("PROC") || n[1].IsWord("PROCEDURE") || n[1].IsWord("FUNCTION") || n[1].IsWord("TRIGGER"));
        }

        private void DefineRoutine(List<Node> n, bool save)
        {
            if (n[1].IsWord("TRIGGER"))
            {
                // CREATE TRIGGER name ON table {AFTER|FOR} INSERT[, UPDATE][, DELETE] AS <one statement> that reads
                // neither inserted nor deleted: one SQLite trigger for each event (SQLite keeps them in the file)
                int on = TSql.IndexOfWord(n, "ON", 2), asAt = on < 0 ? -1 : TSql.IndexOfWord(n, "AS", on + 1);
                var stmt = asAt < 0 ? null : n.Skip(asAt + 1).ToList();
                while (stmt != null && stmt.Count > 0 && stmt[stmt.Count - 1].IsOp(";")) stmt.RemoveAt(stmt.Count - 1);
                if (stmt == null || stmt.Count == 0 || stmt.Any(x => x.IsWord("inserted") || x.IsWord("deleted") || x.IsWord("BEGIN") || x.IsOp(";")))
                {
                    Console.Error.WriteLine("SqlServer stand-in: triggers other than one plain statement are not supported, ignored: " + Shorten(TSql.Emit(n)));
                    return;
                }
                string name = NameAfter(n, 2), table = NameAfter(n, on + 1), text = TSql.Emit(rw.Rewrite(stmt));
                // SQLite runs AFTER triggers once for each affected row, while SQL Server runs a
                // trigger once per statement. IF NOT EXISTS also means ALTER TRIGGER leaves an
                // existing trigger as it is instead of replacing it.
                foreach (var ev in new[] { "INSERT", "UPDATE", "DELETE" })
                    if (n.Skip(on + 1).Take(asAt - on - 1).Any(x => x.IsWord(ev)))
                        ExecDdl("CREATE TRIGGER IF NOT EXISTS " + Ddl.Q(name + "_" + ev) + " AFTER " + ev + " ON " + Ddl.Q(table) + " BEGIN " + text + "; END");
                return;
            }
            var r = new Routine { IsFunction = n[1].IsWord("FUNCTION") };
            int i = 2;
            r.Name = NameAfter(n, i);
            // skip the (qualified) name and ";number"
            while (i < n.Count && n[i].T != null && (n[i].T.Kind == TokKind.Word || n[i].T.Kind == TokKind.Ident) && !n[i].IsWord("AS") && !n[i].IsWord("RETURNS") && !n[i].IsWord("WITH"))
            {
                i++;
                if (i < n.Count && n[i].IsOp(".")) i++; else break;
            }
            if (i + 1 < n.Count && n[i].IsOp(";")) i += 2;
            List<Node> plist;
            if (i < n.Count && n[i].IsParen) { plist = n[i].Kids; i++; }
            else
            {
                int st = i;
                while (i < n.Count && !(n[i].IsWord("AS") && !(i > 0 && n[i - 1].T != null && n[i - 1].T.Kind == TokKind.Var)) && !n[i].IsWord("RETURNS") && !n[i].IsWord("WITH") && !n[i].IsWord("FOR")) i++;
                plist = n.GetRange(st, i - st);
            }
            if (plist.Count > 0)
                foreach (var p in TSql.SplitCommas(plist))
                {
                    if (p.Count == 0 || p[0].T == null || p[0].T.Kind != TokKind.Var) continue;
                    var rp = new RoutineParam { Name = p[0].T.Text };
                    int eq = p.FindIndex(x => x.IsOp("="));
                    if (p.Any(x => x.IsWord("OUTPUT") || x.IsWord("OUT"))) rp.Output = true;
                    if (eq > 0) rp.Default = p.Skip(eq + 1).Where(x => !x.IsWord("OUTPUT") && !x.IsWord("OUT") && !x.IsWord("READONLY")).ToList();
                    var type = p.Skip(1).Take((eq > 0 ? eq : p.Count) - 1).Where(x => !x.IsWord("AS") && !x.IsWord("OUTPUT") && !x.IsWord("OUT") && !x.IsWord("READONLY")).ToList();
                    if (type.Count > 0) rp.Type = TSql.Plain(type);
                    r.Params.Add(rp);
                }
            bool inlineTable = false;
            if (r.IsFunction && i < n.Count && n[i].IsWord("RETURNS"))
            {
                i++;
                if (i < n.Count && n[i].IsWord("TABLE")) { inlineTable = true; i++; }
                else if (i < n.Count && n[i].T != null && n[i].T.Kind == TokKind.Var)
                    throw new SqlError(156, "Multi-statement table functions are not supported by the SQL Server stand-in (" + r.Name + ").");
                else
                {
                    int st = i;
                    i++; if (i < n.Count && n[i].IsParen) i++;
                    r.ReturnType = TSql.Plain(n.GetRange(st, i - st));
                }
            }
            // WITH options (SCHEMABINDING, RECOMPILE, ENCRYPTION, EXECUTE AS ...), FOR REPLICATION
            if (i < n.Count && (n[i].IsWord("WITH") || n[i].IsWord("FOR")))
            {
                int asAt = TSql.IndexOfWord(n, "AS", i);
                while (asAt > 0 && asAt + 1 < n.Count && (n[asAt - 1].IsWord("EXECUTE") || n[asAt - 1].IsWord("EXEC"))) asAt = TSql.IndexOfWord(n, "AS", asAt + 1);
                if (asAt < 0) throw new SqlError(102, "Incorrect syntax near '" + r.Name + "': AS expected.");
                i = asAt;
            }
            if (i < n.Count && n[i].IsWord("AS")) i++;
            else if (!r.IsFunction) throw new SqlError(102, "Incorrect syntax near '" + r.Name + "': AS expected.");
            var body = n.Skip(i).ToList();
            if (inlineTable)
            {
                if (body.Count > 0 && body[0].IsWord("RETURN")) body.RemoveAt(0);
                if (body.Count == 1 && body[0].IsParen) body = body[0].Kids;
                r.InlineTable = body;
                r.Body = new List<Node>();
            }
            else r.Body = body;
            // CREATE on a name that exists replaces the routine silently, and ALTER on an unknown
            // name creates it. SQL Server raises error 2714 in the first case and error 208 in the
            // second.
            routines[r.Name] = r;
            if (save) AddParameters(r);
            if (save)
                using (var cmd = new SqliteCommand("INSERT OR REPLACE INTO __routines(name, def) VALUES (@n, @d)", conn))
                {
                    var def = new List<Node>(n);
                    def[0] = Node.W("CREATE");
                    cmd.Parameters.AddWithValue("@n", r.Name);
                    cmd.Parameters.AddWithValue("@d", TSql.Emit(def));
                    cmd.ExecuteNonQuery();
                }
        }

        internal void DropRoutine(string name)
        {
            routines.Remove(name);
            using (var cmd = new SqliteCommand("DELETE FROM __is_parameters WHERE SPECIFIC_NAME = @n", conn)) { cmd.Parameters.AddWithValue("@n", name); cmd.ExecuteNonQuery(); }
            using (var cmd = new SqliteCommand("DELETE FROM __routines WHERE name = @n", conn))
            {
                cmd.Parameters.AddWithValue("@n", name);
                cmd.ExecuteNonQuery();
            }
        }

        internal bool HasRoutine(string name) { return routines.ContainsKey(name); }

        // ---------------- DML ----------------

        private void RunSelect(List<Node> n, Frame f)
        {
            // SELECT @a = x, @b = y FROM ...  (assignment)
            int sel = n.FindIndex(x => x.IsWord("SELECT"));
            int listStart = sel + 1;
            if (listStart < n.Count && (n[listStart].IsWord("DISTINCT") || n[listStart].IsWord("ALL"))) listStart++;
            int topLen = 0;
            if (listStart < n.Count && n[listStart].IsWord("TOP")) { topLen = 2; if (listStart + 2 < n.Count && n[listStart + 2].IsWord("PERCENT")) topLen++; }
            int listEnd = listStart + topLen;
            while (listEnd < n.Count && !(n[listEnd].IsWord("FROM") || n[listEnd].IsWord("INTO") || n[listEnd].IsWord("WHERE") || n[listEnd].IsWord("GROUP") || n[listEnd].IsWord("ORDER") || n[listEnd].IsWord("HAVING") || n[listEnd].IsWord("UNION"))) listEnd++;
            var items = TSql.SplitCommas(n.GetRange(listStart + topLen, listEnd - listStart - topLen));
            if (items.Count > 0 && items[0].Count > 2 && items[0][0].T != null && items[0][0].T.Kind == TokKind.Var && items[0][1].IsOp("="))
            {
                var targets = new List<string>();
                var exprs = new List<List<Node>>();
                foreach (var it in items) { targets.Add(it[0].T.Text); exprs.Add(it.Skip(2).ToList()); }
                var q = n.Take(listStart + topLen).ToList();
                q.AddRange(TSql.JoinCommas(exprs));
                q.AddRange(n.Skip(listEnd));
                var rs = Query(q, f);
                if (rs.Rows.Count > 0)
                {
                    var last = rs.Rows[rs.Rows.Count - 1];
                    for (int k = 0; k < targets.Count; k++) f.Set(targets[k], last[k]);
                }
                f.State.RowCount = rs.Rows.Count;
                return;
            }
            // SELECT ... INTO table FROM ...
            if (listEnd < n.Count && n[listEnd].IsWord("INTO"))
            {
                string table = NameAfter(n, listEnd + 1);
                int after = listEnd + 2;
                while (after < n.Count && (n[after].IsOp(".") || (after > 0 && n[after - 1].IsOp(".")))) after++;
                var q = n.Take(listEnd).Concat(n.Skip(after)).ToList();
                bool temp = table.StartsWith("#");
                var create = new List<Node> { Node.W("CREATE") };
                if (temp) { create.Add(Node.W("TEMP")); f.State.TempTables.Add(table); }
                create.Add(Node.W("TABLE")); create.Add(new Node(new Tok(TokKind.Ident, table))); create.Add(Node.W("AS"));
                create.AddRange(rw.Rewrite(q));
                RunSqlite(create, f, false);
                InvalidateSchema();
                var cnt = Query(new List<Node> { Node.W("SELECT"), Node.W("COUNT"), Node.Paren(new List<Node> { Node.O("*") }), Node.W("FROM"), new Node(new Tok(TokKind.Ident, table)) }, f);
                long c = Convert.ToInt64(cnt.Rows[0][0]);
                f.State.RowCount = c;
                f.Sink.Count(0xC1, c);
                return;
            }
            if (items.Count > 0 && sel == 0)
            {
                var named = n.Take(listStart + topLen).ToList();
                named.AddRange(TSql.JoinCommas(items.Select(NameItem)));
                named.AddRange(n.Skip(listEnd));
                n = named;
            }
            var result = Query(n, f);
            // CAST/CONVERT items give their column the type they name
            if (sel == 0)
                for (int k = 0; k < items.Count && k < result.DeclTypes.Count; k++)
                {
                    var it = items[k];
                    if (it.Count > 0 && it[it.Count - 1].IsOp("*") && (it.Count == 1 || it[it.Count - 2].IsOp("."))) break; // * or t.*
                    string varType; // a bare variable: the type of its DECLARE
                    if (result.DeclTypes[k] == "" && it[0].T != null && it[0].T.Kind == TokKind.Var && f.Types.TryGetValue(it[0].T.Text, out varType)) { result.DeclTypes[k] = Types.Declared(varType); continue; }
                    // arithmetic on a decimal column (ISNULL(c.TAUX, 0) * 100) is a decimal, even when every value is whole
                    if (result.DeclTypes[k] == "" && ArithmeticOnDecimal(it)) { result.DeclTypes[k] = Types.Declared("decimal(38,6)"); continue; }
                    // a string literal joined with + (CODE + ' - ' + NOM) is a varchar, even when no row shows it
                    if (result.DeclTypes[k] == "" && it.Any(x => x.IsOp("+")) && it.Any(x => x.T != null && x.T.Kind == TokKind.Str)) { result.DeclTypes[k] = Types.Declared("varchar(8000)"); continue; }
                    if (result.DeclTypes[k] != "" || it.Count < 2) continue;
                    int e = it.Count > 2 && it[1].IsOp("=") ? 2 : 0;
                    if (e + 1 >= it.Count || !it[e + 1].IsParen) continue;
                    string type = null;
                    if (it[e].IsWord("CONVERT")) { var a = TSql.SplitCommas(it[e + 1].Kids); if (a.Count > 1) type = TSql.Plain(a[0]); }
                    else if (it[e].IsWord("CAST"))
                    {
                        var g = it[e + 1].Kids;
                        int asAt = g.FindLastIndex(x => x.IsWord("AS"));
                        if (asAt > 0) type = TSql.Plain(g.Skip(asAt + 1).ToList());
                    }
                    if (type != null) result.DeclTypes[k] = Types.Declared(type);
                }
            f.State.RowCount = result.Rows.Count;
            SendRows(result, f);
        }

        private bool ArithmeticOnDecimal(List<Node> it)
        {
            int c = it.Count >= 3 && it[it.Count - 2].IsWord("AS") ? it.Count - 2 : it.Count;
            var e = it.Take(c).ToList();
            if (!e.Any(x => x.IsOp("*") || x.IsOp("/") || x.IsOp("+") || x.IsOp("-")) || e.Any(x => x.IsGroup && x.IsCase || x.T != null && x.T.Kind == TokKind.Str)) return false;
            Func<List<Node>, bool> refs = null;
            LoadColumns();
            HashSet<string> set; // a column of that name is a decimal in some table (UTILISATEUR.TAUX is a bit)
            refs = ns => ns.Any(x => x.IsParen ? refs(x.Kids) : x.IsName && colTypes.TryGetValue(x.Name, out set) && set.Any(t => t == "T_DECIMAL" || t == "T_NUMERIC" || t == "T_MONEY"));
            return refs(e);
        }

        /// <summary>A select-list item as SQL Server names it: alias = expr becomes expr AS alias; an unnamed expression gets no name.</summary>
        private static List<Node> NameItem(List<Node> it)
        {
            int c = it.Count;
            if (c == 0) return it;
            if (c > 2 && it[1].IsOp("=") && it[0].T != null && (it[0].T.Kind == TokKind.Ident || it[0].T.Kind == TokKind.Str || it[0].IsName))
            {
                var r = it.Skip(2).ToList();
                r.Add(Node.W("AS")); r.Add(new Node(new Tok(TokKind.Ident, it[0].T.Text)));
                return r;
            }
            if (it[c - 1].IsOp("*")) return it;
            var last = it[c - 1];
            bool lastIsName = last.T != null && (last.T.Kind == TokKind.Ident || last.T.Kind == TokKind.Str || last.IsName);
            if (c >= 2 && lastIsName && !(it[c - 2].T != null && it[c - 2].T.Kind == TokKind.Op)) return it; // has an alias
            if (lastIsName && last.T.Kind != TokKind.Str)
            {
                bool dotted = true;
                for (int k = 0; k < c; k++)
                    if (k % 2 == 0 ? !(it[k].T != null && (it[k].T.Kind == TokKind.Ident || it[k].IsName)) : !it[k].IsOp(".")) { dotted = false; break; }
                if (dotted) return it; // a column
            }
            var named = new List<Node>(it) { Node.W("AS"), new Node(new Tok(TokKind.Ident, "")) };
            return named;
        }

        private void SendRows(RowSet rs, Frame f)
        {
            var cols = Types.Columns(rs);
            var rows = rs.Rows.Select(r => Types.Values(cols, r)).ToList();
            f.Sink.Rows(cols, rows);
        }

        internal RowSet Query(List<Node> n, Frame f)
        {
            return RunSqlite(rw.Rewrite(n), f, true);
        }

        private void RunInsert(List<Node> n, Frame f)
        {
            var q = new List<Node>(n);
            if (q.Count > 1 && !q[1].IsWord("INTO")) q.Insert(1, Node.W("INTO"));
            string table = NameAfter(q, 2);
            // normalise literals given to datetime / bit columns
            int k = 3;
            while (k < q.Count && (q[k].IsOp(".") || q[k - 1].IsOp("."))) k++;
            List<string> cols = null;
            if (k < q.Count && q[k].IsParen && !Rewriter.IsSelectGroup(q[k])) cols = TSql.SplitCommas(q[k].Kids).Select(c => c.Count > 0 ? c[c.Count - 1].Name : "").ToList();
            else
            {
                // no column list: SQL Server leaves the IDENTITY column (INTEGER, see Ddl.ColumnSql) out
                var all = TableColumns(table);
                cols = all.Where(c => c.Value != "INTEGER").Select(c => c.Key).ToList();
                if (cols.Count < all.Count && k < q.Count && !q[k].IsWord("DEFAULT"))
                    q.Insert(k, Node.Paren(TSql.JoinCommas(cols.Select(c => new List<Node> { new Node(new Tok(TokKind.Ident, c)) }))));
            }
            int vi = TSql.IndexOfWord(q, "VALUES");
            if (vi > 0 && cols != null)
                for (int g = vi + 1; g < q.Count; g++)
                {
                    if (!q[g].IsParen) continue;
                    var vals = TSql.SplitCommas(q[g].Kids);
                    bool changed = false;
                    for (int c = 0; c < vals.Count && c < cols.Count; c++)
                        if (vals[c].Count == 1 && vals[c][0].T != null && vals[c][0].T.Kind == TokKind.Num && IsBitColumn(table, cols[c]))
                        {
                            // a bit column keeps 1 for any number but 0
                            decimal d;
                            if (decimal.TryParse(vals[c][0].T.Text, NumberStyles.Float, CultureInfo.InvariantCulture, out d) && d != 0 && vals[c][0].T.Text != "1")
                            { vals[c] = new List<Node> { Node.N("1") }; changed = true; }
                        }
                        else if (vals[c].Count == 1 && vals[c][0].T != null && vals[c][0].T.Kind == TokKind.Str)
                        {
                            var s = StoredLiteral(table, cols[c], vals[c][0].T.Text);
                            if (s != vals[c][0].T.Text) { vals[c] = new List<Node> { Node.S(s) }; changed = true; }
                        }
                    if (changed) q[g] = Node.Paren(TSql.JoinCommas(vals));
                }
            var rs = RunSqlite(rw.Rewrite(q), f, false);
            // Every insert that affects rows stores SQLite's last rowid as the identity, even for
            // tables without an IDENTITY column. SQL Server's @@IDENTITY changes only when an
            // identity value is generated.
            if (rs.Affected > 0) f.State.LastIdentity = Convert.ToInt64(ScalarRaw("SELECT last_insert_rowid()"));
            f.State.RowCount = rs.Affected;
            f.Sink.Count(0xC3, rs.Affected);
        }

        private void RunUpdate(List<Node> n, Frame f)
        {
            int set = TSql.IndexOfWord(n, "SET");
            if (set < 0) throw new SqlError(102, "Incorrect syntax near 'UPDATE'.");
            string target = NameAfter(n, 1);
            int from = TSql.IndexOfWord(n, "FROM", set);
            int where = TSql.IndexOfWord(n, "WHERE", set);
            int setEnd = from > 0 ? from : where > 0 ? where : n.Count;
            var assigns = TSql.SplitCommas(n.GetRange(set + 1, setEnd - set - 1));
            var cols = new List<string>();
            var exprs = new List<List<Node>>();
            foreach (var a in assigns)
            {
                int eq = a.FindIndex(x => x.IsOp("=") || x.IsOp("+=") || x.IsOp("-="));
                if (eq < 0) throw new SqlError(102, "Incorrect syntax near 'SET'.");
                string col = a[eq - 1].Name;
                var e = a.Skip(eq + 1).ToList();
                if (!a[eq].IsOp("=")) e = new List<Node> { new Node(new Tok(TokKind.Ident, col)), Node.O(a[eq].T.Text.Substring(0, 1)), Node.Paren(e) };
                if (e.Count == 1 && e[0].T != null && e[0].T.Kind == TokKind.Str) e = new List<Node> { Node.S(StoredLiteral(target, col, e[0].T.Text)) };
                cols.Add(col); exprs.Add(e);
            }
            List<Node> q;
            if (from < 0)
            {
                q = new List<Node> { Node.W("UPDATE"), new Node(new Tok(TokKind.Ident, ResolveTable(target, null))), Node.W("SET") };
                var parts = new List<List<Node>>();
                for (int k = 0; k < cols.Count; k++)
                {
                    var p = new List<Node> { new Node(new Tok(TokKind.Ident, cols[k])), Node.O("=") };
                    p.AddRange(exprs[k]); parts.Add(p);
                }
                q.AddRange(TSql.JoinCommas(parts));
                if (where > 0) q.AddRange(n.Skip(where));
            }
            else
            {
                var fromNodes = n.GetRange(from + 1, (where > 0 ? where : n.Count) - from - 1);
                var whereNodes = where > 0 ? n.Skip(where + 1).ToList() : new List<Node>();
                string real = ResolveTable(target, fromNodes);
                bool inFrom = MentionsTable(fromNodes, target);
                q = new List<Node> { Node.W("UPDATE"), new Node(new Tok(TokKind.Ident, real)), Node.W("AS"), Node.W("__u"), Node.W("SET"),
                    Node.Paren(TSql.JoinCommas(cols.Select(c => new List<Node> { new Node(new Tok(TokKind.Ident, c)) }))), Node.O("=") };
                var sub = new List<Node> { Node.W("SELECT") };
                sub.AddRange(TSql.JoinCommas(exprs));
                sub.Add(Node.W("FROM")); sub.AddRange(fromNodes);
                var cond = new List<Node>();
                if (whereNodes.Count > 0) { cond.Add(Node.Paren(whereNodes)); }
                if (inFrom)
                {
                    if (cond.Count > 0) cond.Add(Node.W("AND"));
                    cond.AddRange(new[] { new Node(new Tok(TokKind.Ident, target)), Node.O("."), Node.W("rowid"), Node.O("="), Node.W("__u"), Node.O("."), Node.W("rowid") });
                }
                else cond = Requalify(cond, target);
                if (cond.Count > 0) { sub.Add(Node.W("WHERE")); sub.AddRange(cond); }
                var first = new List<Node>(sub); first.Add(Node.W("LIMIT")); first.Add(Node.N("1"));
                q.Add(Node.Paren(first));
                q.Add(Node.W("WHERE")); q.Add(Node.W("EXISTS"));
                var ex = new List<Node> { Node.W("SELECT"), Node.N("1"), Node.W("FROM") };
                ex.AddRange(fromNodes);
                if (cond.Count > 0) { ex.Add(Node.W("WHERE")); ex.AddRange(cond); }
                q.Add(Node.Paren(ex));
                if (!inFrom) q = Requalify(q, target);
            }
            var rs = RunSqlite(rw.Rewrite(q), f, false);
            f.State.RowCount = rs.Affected;
            f.Sink.Count(0xC5, rs.Affected);
        }

        /// <summary>References to the updated table (not in FROM) become references to its alias __u.</summary>
        private static List<Node> Requalify(List<Node> n, string table)
        {
            var r = new List<Node>();
            for (int i = 0; i < n.Count; i++)
            {
                var x = n[i];
                if (x.IsGroup) { r.Add(new Node(Requalify(x.Kids, table), x.IsCase)); continue; }
                if (x.T != null && (x.T.Kind == TokKind.Word || x.T.Kind == TokKind.Ident) && string.Equals(x.T.Text, table, StringComparison.OrdinalIgnoreCase)
                    && i + 1 < n.Count && n[i + 1].IsOp(".") && !(i > 0 && n[i - 1].IsOp(".")))
                { r.Add(Node.W("__u")); continue; }
                r.Add(x);
            }
            return r;
        }

        private void RunDelete(List<Node> n, Frame f)
        {
            int i = 1;
            if (i < n.Count && n[i].IsWord("FROM")) i++;
            string target = NameAfter(n, i);
            int from2 = TSql.IndexOfWord(n, "FROM", i + 1);
            int where = TSql.IndexOfWord(n, "WHERE", i);
            List<Node> q;
            if (from2 < 0)
            {
                q = new List<Node> { Node.W("DELETE"), Node.W("FROM"), new Node(new Tok(TokKind.Ident, target)) };
                if (where > 0) q.AddRange(n.Skip(where));
            }
            else
            {
                var fromNodes = n.GetRange(from2 + 1, (where > 0 ? where : n.Count) - from2 - 1);
                string real = ResolveTable(target, fromNodes);
                q = new List<Node> { Node.W("DELETE"), Node.W("FROM"), new Node(new Tok(TokKind.Ident, real)), Node.W("WHERE"), Node.W("rowid"), Node.W("IN") };
                var sub = new List<Node> { Node.W("SELECT"), new Node(new Tok(TokKind.Ident, target)), Node.O("."), Node.W("rowid"), Node.W("FROM") };
                sub.AddRange(fromNodes);
                if (where > 0) sub.AddRange(n.Skip(where));
                q.Add(Node.Paren(sub));
            }
            var rs = RunSqlite(rw.Rewrite(q), f, false);
            f.State.RowCount = rs.Affected;
            f.Sink.Count(0xC4, rs.Affected);
        }

        /// <summary>The table behind a name that may be an alias given in a FROM clause.</summary>
        private string ResolveTable(string name, List<Node> from)
        {
            if (from != null)
                for (int i = 0; i + 1 < from.Count; i++)
                {
                    if (from[i].T == null || !(from[i].T.Kind == TokKind.Word || from[i].T.Kind == TokKind.Ident)) continue;
                    int j = i + 1;
                    if (from[j].IsWord("AS")) j++;
                    if (j < from.Count && from[j].T != null && (from[j].T.Kind == TokKind.Ident || from[j].IsName) && string.Equals(from[j].T.Text, name, StringComparison.OrdinalIgnoreCase)
                        && !(i > 0 && from[i - 1].IsOp(".") && false))
                        return from[i].T.Text;
                }
            return name;
        }

        private static bool MentionsTable(List<Node> from, string name)
        {
            return from.Any(x => x.T != null && (x.T.Kind == TokKind.Word || x.T.Kind == TokKind.Ident) && string.Equals(x.T.Text, name, StringComparison.OrdinalIgnoreCase));
        }

        // ---------------- SQLite ----------------

        internal RowSet RunSqlite(List<Node> n, Frame f, bool wantRows = true)
        {
            n = LowerVars(n); // T-SQL variables are case-insensitive, SQLite parameters are not
            string sql = TSql.Emit(n);
            var used = new HashSet<string>(StringComparer.Ordinal);
            CollectVars(n, used);
            using (var cmd = new SqliteCommand(sql, conn))
            {
                foreach (var v in used)
                {
                    object val;
                    string u = v.ToLowerInvariant();
                    // A stored identity of 0 is passed as NULL. @@ERROR is always 0 in this stub,
                    // while SQL Server gives the number of the last statement's error.
                    if (u == "@__identity") val = f.State.LastIdentity == 0 ? (object)DBNull.Value : f.State.LastIdentity;
                    else if (u == "@__rowcount") val = f.State.RowCount;
                    else if (u == "@__trancount") val = (long)f.State.TranCount;
                    else if (u == "@__error") val = 0L;
                    else if (u == "@__spid") val = (long)f.State.Spid;
                    else if (!f.Vars.TryGetValue(v, out val)) throw new SqlError(137, "Must declare the scalar variable \"" + v + "\".");
                    cmd.Parameters.Add(new SqliteParameter(v, Types.ToSqlite(val)));
                }
                var rs = new RowSet();
                try
                {
                    using (var r = cmd.ExecuteReader())
                    {
                        if (r.FieldCount > 0)
                        {
                            rs.HasColumns = true;
                            for (int i = 0; i < r.FieldCount; i++) { rs.Names.Add(r.GetName(i)); rs.DeclTypes.Add(r.GetDataTypeName(i) ?? ""); }
                            while (r.Read())
                            {
                                var row = new object[r.FieldCount];
                                for (int i = 0; i < row.Length; i++) row[i] = r.GetValue(i);
                                rs.Rows.Add(row);
                            }
                        }
                        rs.Affected = Math.Max(0, r.RecordsAffected);
                    }
                }
                catch (SqliteException e) { UdfError = null; throw Translate(e, sql); }
                var udf = UdfError; UdfError = null;
                if (udf != null) throw Translate(udf, sql);
                return rs;
            }
        }

        private static List<Node> LowerVars(List<Node> n)
        {
            return n.Select(x => x.IsGroup ? new Node(LowerVars(x.Kids), x.IsCase)
                : x.T.Kind == TokKind.Var ? Node.V(x.T.Text.ToLowerInvariant()) : x).ToList();
        }

        private static void CollectVars(List<Node> n, HashSet<string> used)
        {
            foreach (var x in n)
            {
                if (x.IsGroup) CollectVars(x.Kids, used);
                else if (x.T.Kind == TokKind.Var) used.Add(x.T.Text);
            }
        }

        internal static Exception Translate(Exception e, string sql)
        {
            if (e is SqlError) return e;
            var inner = e;
            while (inner.InnerException != null && !(inner is SqliteException)) inner = inner.InnerException;
            if (inner.InnerException is SqlError) return inner.InnerException;
            string m = e.Message.Replace("\r", " ").Replace("\n", " ");
            var mm = System.Text.RegularExpressions.Regex.Match(m, @"no such table: (?:\w+\.)?(\S+)");
            if (mm.Success) return new SqlError(208, "Invalid object name '" + mm.Groups[1].Value + "'. [" + m + "] in: " + Shorten(sql));
            mm = System.Text.RegularExpressions.Regex.Match(m, @"no such column: (\S+)");
            if (mm.Success) return new SqlError(207, "Invalid column name '" + mm.Groups[1].Value.Split('.').Last() + "'. [" + m + "] in: " + Shorten(sql));
            // Every uniqueness failure maps to 2627. SQL Server uses 2627 for PRIMARY KEY and
            // UNIQUE constraints but 2601 for a duplicate in a unique index.
            if (m.Contains("UNIQUE constraint failed")) return new SqlError(2627, "Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key. [" + m + "]");
            mm = System.Text.RegularExpressions.Regex.Match(m, @"NOT NULL constraint failed: (\S+)\.(\S+)");
            if (mm.Success) return new SqlError(515, "Cannot insert the value NULL into column '" + mm.Groups[2].Value + "', table '" + mm.Groups[1].Value + "'; column does not allow nulls. INSERT fails.");
            if (m.Contains("syntax error")) return new SqlError(102, "Incorrect syntax: " + m + " in: " + Shorten(sql));
            // Any SQLite error not matched above becomes number 50000 with SQLite's message and
            // the emitted SQL. SQL Server would give the specific system error number for each
            // case.
            return new SqlError(50000, m + " in: " + Shorten(sql));
        }

        internal void ExecDdl(string sql)
        {
            try { Exec(sql); }
            catch (SqliteException e) { throw Translate(e, sql); }
            InvalidateSchema();
        }

        internal object ScalarRaw(string sql)
        {
            using (var cmd = new SqliteCommand(sql, conn)) return cmd.ExecuteScalar();
        }

        // ---------------- schema knowledge (declared column types) ----------------

        internal void InvalidateSchema() { tables = null; colTypes = null; }

        private void LoadColumns()
        {
            if (tables != null) return;
            tables = new Dictionary<string, List<KeyValuePair<string, string>>>(StringComparer.OrdinalIgnoreCase);
            colTypes = new Dictionary<string, HashSet<string>>(StringComparer.OrdinalIgnoreCase);
            var names = new List<string>();
            using (var cmd = new SqliteCommand("SELECT name FROM sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%'", conn))
            using (var r = cmd.ExecuteReader()) while (r.Read()) names.Add(r.GetString(0));
            foreach (var t in names)
            {
                var cols = new List<KeyValuePair<string, string>>();
                try
                {
                    using (var cmd = new SqliteCommand("PRAGMA table_info(\"" + t.Replace("\"", "\"\"") + "\")", conn))
                    using (var r = cmd.ExecuteReader())
                        while (r.Read())
                        {
                            string name = Convert.ToString(r.GetValue(1)), type = Convert.ToString(r.GetValue(2)).ToUpperInvariant();
                            cols.Add(new KeyValuePair<string, string>(name, type));
                            HashSet<string> set;
                            if (!colTypes.TryGetValue(name, out set)) colTypes[name] = set = new HashSet<string>();
                            set.Add(Types.BaseType(type));
                        }
                }
                catch (SqliteException) { }
                tables[t] = cols;
            }
        }

        internal List<KeyValuePair<string, string>> TableColumns(string table)
        {
            LoadColumns();
            List<KeyValuePair<string, string>> cols;
            return tables.TryGetValue(table, out cols) ? cols : new List<KeyValuePair<string, string>>();
        }

        /// <summary>A string literal compared with or stored in a column, in the column's stored form (dates, bits).
        /// Untyped entries (computed columns of views) don't decide.</summary>
        internal string StoredLiteral(string column, string literal)
        {
            LoadColumns();
            HashSet<string> set;
            if (!colTypes.TryGetValue(column, out set)) return literal;
            set = new HashSet<string>(set.Where(t => t != ""));
            return set.Count == 0 ? literal : Stored(set, literal);
        }

        private bool IsBitColumn(string table, string column)
        {
            return TableColumns(table).Any(x => string.Equals(x.Key, column, StringComparison.OrdinalIgnoreCase) && Types.BaseType(x.Value) == "T_BIT");
        }

        internal bool IsDateColumn(string column)
        {
            LoadColumns();
            HashSet<string> set;
            return colTypes.TryGetValue(column, out set) && set.Count > 0 && set.All(Types.IsDateType);
        }

        internal bool IsDecimalColumn(string column)
        {
            LoadColumns();
            HashSet<string> set;
            if (!colTypes.TryGetValue(column, out set)) return false;
            var typed = set.Where(t => t != "").ToList();
            return typed.Count > 0 && typed.All(t => t == "T_DECIMAL" || t == "T_NUMERIC" || t == "T_MONEY" || t == "T_SMALLMONEY");
        }

        private string StoredLiteral(string table, string column, string literal)
        {
            var cols = TableColumns(table);
            var c = cols.FirstOrDefault(x => string.Equals(x.Key, column, StringComparison.OrdinalIgnoreCase));
            if (c.Key == null) return literal;
            return Stored(new HashSet<string> { Types.BaseType(c.Value) }, literal);
        }

        /// <summary>The literal as SQL Server converts it for columns of these types: dates, bits, '' for numbers and dates.</summary>
        private static string Stored(HashSet<string> types, string literal)
        {
            if (types.All(Types.IsDateType))
            {
                if (literal.Trim() == "") return "1900-01-01 00:00:00.000";
                DateTime d;
                if (Functions.TryParseDate(literal, out d)) return Functions.FormatDate(d);
            }
            else if (types.All(t => t == "T_BIT"))
            {
                if (string.Equals(literal, "true", StringComparison.OrdinalIgnoreCase)) return "1";
                if (string.Equals(literal, "false", StringComparison.OrdinalIgnoreCase)) return "0";
            }
            else if (types.All(Types.IsNumberType) && literal.Trim() == "") return "0";
            return literal;
        }

        internal Rewriter Rewriter { get { return rw; } }
    }
}
