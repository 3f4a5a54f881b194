// Stand-in for Microsoft SQL Server: reads T-SQL text (tokens, parenthesised groups, CASE..END groups)
// and rewrites expressions into SQLite SQL.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    internal enum TokKind { Word, Ident, Str, Num, Var, Op, Blob }

    internal sealed class Tok
    {
        public TokKind Kind;
        public string Text;   // words/idents: the name; strings: the value; others: the text
        public Tok(TokKind k, string t) { Kind = k; Text = t; }
        public string Up { get { return Text.ToUpperInvariant(); } }
        public override string ToString() { return Text; }
    }

    /// <summary>A token, or a group: "(" ... ")" or CASE ... END.</summary>
    internal sealed class Node
    {
        public Tok T;
        public List<Node> Kids;   // non-null for groups
        public bool IsCase;
        public Node(Tok t) { T = t; }
        public Node(List<Node> kids, bool isCase) { Kids = kids; IsCase = isCase; }
        public bool IsGroup { get { return Kids != null; } }
        public bool IsParen { get { return Kids != null && !IsCase; } }
        public bool IsWord(string w) { return T != null && T.Kind == TokKind.Word && string.Equals(T.Text, w, StringComparison.OrdinalIgnoreCase); }
        public bool IsOp(string o) { return T != null && T.Kind == TokKind.Op && T.Text == o; }
        public bool IsName { get { return T != null && (T.Kind == TokKind.Ident || (T.Kind == TokKind.Word && !TSql.Reserved.Contains(T.Text))); } }
        public string Name { get { return T == null ? null : T.Text; } }
        public static Node W(string w) { return new Node(new Tok(TokKind.Word, w)); }
        public static Node O(string o) { return new Node(new Tok(TokKind.Op, o)); }
        public static Node S(string s) { return new Node(new Tok(TokKind.Str, s)); }
        public static Node N(string n) { return new Node(new Tok(TokKind.Num, n)); }
        public static Node V(string v) { return new Node(new Tok(TokKind.Var, v)); }
        public static Node Paren(List<Node> kids) { return new Node(kids, false); }
        public override string ToString() { return TSql.Emit(new List<Node> { this }); }
    }

    internal static class TSql
    {
        public static readonly HashSet<string> Reserved = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "ADD","ALL","ALTER","AND","ANY","AS","ASC","BEGIN","BETWEEN","BREAK","BY","CASCADE","CASE","CHECK","CLUSTERED","COLLATE",
            "COMMIT","CONSTRAINT","CONTINUE","CREATE","CROSS","CURSOR","DECLARE","DEFAULT","DELETE","DESC","DISTINCT","DROP","ELSE",
            "END","ESCAPE","EXCEPT","EXEC","EXECUTE","EXISTS","FETCH","FOR","FOREIGN","FROM","FULL","GOTO","GRANT","GROUP","HAVING",
            "IF","IN","INDEX","INNER","INSERT","INTERSECT","INTO","IS","JOIN","KEY","LEFT","LIKE","NOT","NULL","OF","OFF","ON","OR",
            "ORDER","OUTER","OVER","PERCENT","PRIMARY","PRINT","PROC","PROCEDURE","RAISERROR","REFERENCES","RETURN","RIGHT","ROLLBACK",
            "SELECT","SET","TABLE","THEN","TO","TOP","TRAN","TRANSACTION","TRUNCATE","UNION","UNIQUE","UPDATE","USE","VALUES","VIEW",
            "WHEN","WHERE","WHILE","WITH","LIMIT","APPLY","OUTPUT","PIVOT","UNPIVOT"
        };

        // ---------- lexer ----------
        // quotedIdentifiers: "x" is a name (the stand-in's own stored text), else a string (QUOTED_IDENTIFIER OFF)
        public static List<Tok> Lex(string s, bool quotedIdentifiers = false)
        {
            var r = new List<Tok>();
            int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n') i++; continue; }
                if (c == '/' && i + 1 < n && s[i + 1] == '*')
                {
                    int depth = 0;
                    while (i < n)
                    {
                        if (s[i] == '/' && i + 1 < n && s[i + 1] == '*') { depth++; i += 2; }
                        else if (s[i] == '*' && i + 1 < n && s[i + 1] == '/') { depth--; i += 2; if (depth == 0) break; }
                        else i++;
                    }
                    continue;
                }
                if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
                if (c == '\'' || (c == '"' && !quotedIdentifiers))
                {
                    var sb = new StringBuilder(); i++;
                    while (i < n)
                    {
                        if (s[i] == c) { if (i + 1 < n && s[i + 1] == c) { sb.Append(c); i += 2; continue; } i++; break; }
                        sb.Append(s[i++]);
                    }
                    r.Add(new Tok(TokKind.Str, sb.ToString()));
                    continue;
                }
                if (c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : '"';
                    var sb = new StringBuilder(); i++;
                    while (i < n)
                    {
                        if (s[i] == close) { if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; } i++; break; }
                        sb.Append(s[i++]);
                    }
                    r.Add(new Tok(TokKind.Ident, sb.ToString()));
                    continue;
                }
                if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X'))
                {
                    int st = i + 2; i = st;
                    while (i < n && Uri.IsHexDigit(s[i])) i++;
                    r.Add(new Tok(TokKind.Blob, s.Substring(st, i - st)));
                    continue;
                }
                if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
                {
                    int st = i;
                    while (i < n && (char.IsDigit(s[i]) || s[i] == '.')) i++;
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '-' || s[i + 1] == '+') && i + 2 < n && char.IsDigit(s[i + 2]))))
                    {
                        i += 2;
                        while (i < n && char.IsDigit(s[i])) i++;
                    }
                    r.Add(new Tok(TokKind.Num, s.Substring(st, i - st)));
                    continue;
                }
                if (c == '@')
                {
                    int st = i; i++;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '@' || s[i] == '#' || s[i] == '$')) i++;
                    r.Add(new Tok(TokKind.Var, s.Substring(st, i - st)));
                    continue;
                }
                if (char.IsLetter(c) || c == '_' || c == '#')
                {
                    int st = i;
                    while (i < n && (char.IsLetterOrDigit(s[i]) || s[i] == '_' || s[i] == '#' || s[i] == '$')) i++;
                    string w = s.Substring(st, i - st);
                    r.Add(new Tok(w.StartsWith("#") ? TokKind.Ident : TokKind.Word, w));
                    continue;
                }
                if (c == '$' && i + 1 < n && char.IsDigit(s[i + 1])) { i++; continue; } // money literal
                string two = i + 1 < n ? s.Substring(i, 2) : "";
                if (two == "<=" || two == ">=" || two == "<>" || two == "!=" || two == "!<" || two == "!>" || two == "+=" || two == "-=" || two == "*=" || two == "/=" || two == "||")
                {
                    r.Add(new Tok(TokKind.Op, two)); i += 2; continue;
                }
                r.Add(new Tok(TokKind.Op, c.ToString()));
                i++;
            }
            return r;
        }

        // ---------- grouping ----------
        public static List<Node> Parse(string sql, bool quotedIdentifiers = false)
        {
            var toks = Lex(sql, quotedIdentifiers);
            var stack = new Stack<List<Node>>();
            var caseStack = new Stack<bool>();
            var cur = new List<Node>();
            foreach (var t in toks)
            {
                if (t.Kind == TokKind.Op && t.Text == "(") { stack.Push(cur); caseStack.Push(false); cur = new List<Node>(); continue; }
                if (t.Kind == TokKind.Word && t.Up == "CASE") { stack.Push(cur); caseStack.Push(true); cur = new List<Node>(); continue; }
                if (t.Kind == TokKind.Op && t.Text == ")" && caseStack.Count > 0 && !caseStack.Peek())
                {
                    var g = new Node(cur, false); cur = stack.Pop(); caseStack.Pop(); cur.Add(g); continue;
                }
                if (t.Kind == TokKind.Word && t.Up == "END" && caseStack.Count > 0 && caseStack.Peek())
                {
                    var g = new Node(cur, true); cur = stack.Pop(); caseStack.Pop(); cur.Add(g); continue;
                }
                cur.Add(new Node(t));
            }
            while (stack.Count > 0)
            {
                var g = new Node(cur, caseStack.Pop()); cur = stack.Pop(); cur.Add(g);
            }
            return cur;
        }

        // ---------- emitting ----------
        public static string Emit(IList<Node> nodes)
        {
            var sb = new StringBuilder();
            EmitTo(sb, nodes);
            return sb.ToString();
        }

        private static void EmitTo(StringBuilder sb, IList<Node> nodes)
        {
            for (int i = 0; i < nodes.Count; i++)
            {
                var x = nodes[i];
                bool tight = x.IsOp(".") || x.IsOp(",") || (i > 0 && nodes[i - 1].IsOp(".")) || (x.IsParen && i > 0 && nodes[i - 1].T != null && nodes[i - 1].T.Kind == TokKind.Word);
                if (sb.Length > 0 && !tight && sb[sb.Length - 1] != '(') sb.Append(' ');
                if (x.IsGroup)
                {
                    if (x.IsCase) { sb.Append("CASE"); EmitTo(sb, x.Kids); sb.Append(" END"); }
                    else { sb.Append('('); EmitTo(sb, x.Kids); sb.Append(')'); }
                    continue;
                }
                var t = x.T;
                switch (t.Kind)
                {
                    case TokKind.Str:
                        sb.Append('\'').Append(t.Text.Replace("'", "''")).Append('\'');
                        // a literal compared with an expression (not a NOCASE column) compares without case, as in SQL Server
                        if ((i > 0 && Rewriter.IsCmp(nodes[i - 1])) || (i + 1 < nodes.Count && Rewriter.IsCmp(nodes[i + 1]))) sb.Append(" COLLATE NOCASE");
                        break;
                    case TokKind.Ident: sb.Append('"').Append(t.Text.Replace("\"", "\"\"")).Append('"'); break;
                    case TokKind.Word:
                        // [NOT] IN ('a', ...): SQLite takes the collation of the left operand only
                        int k = x.IsWord("NOT") ? i + 1 : i;
                        if (k + 1 < nodes.Count && nodes[k].IsWord("IN") && !(k == i && i > 0 && nodes[i - 1].IsWord("NOT")) && nodes[k + 1].IsParen
                            && nodes[k + 1].Kids.Count > 0 && nodes[k + 1].Kids[0].T != null && nodes[k + 1].Kids[0].T.Kind == TokKind.Str) sb.Append("COLLATE NOCASE ");
                        if (t.Text.IndexOf('#') >= 0 || t.Text.IndexOf('$') >= 0) sb.Append('"').Append(t.Text).Append('"');
                        else sb.Append(t.Text);
                        break;
                    case TokKind.Blob: sb.Append("x'").Append(t.Text.Length % 2 == 1 ? "0" + t.Text : t.Text).Append('\''); break;
                    default: sb.Append(t.Text); break;
                }
            }
        }

        /// <summary>Splits a node list at top-level commas.</summary>
        public static List<List<Node>> SplitCommas(IList<Node> nodes)
        {
            var r = new List<List<Node>>();
            var cur = new List<Node>();
            foreach (var x in nodes)
            {
                if (x.IsOp(",")) { r.Add(cur); cur = new List<Node>(); }
                else cur.Add(x);
            }
            if (cur.Count > 0 || r.Count > 0) r.Add(cur);
            return r;
        }

        public static List<Node> JoinCommas(IEnumerable<List<Node>> parts)
        {
            var r = new List<Node>();
            foreach (var p in parts) { if (r.Count > 0) r.Add(Node.O(",")); r.AddRange(p); }
            return r;
        }

        public static int IndexOfWord(IList<Node> nodes, string word, int from = 0)
        {
            for (int i = from; i < nodes.Count; i++) if (nodes[i].IsWord(word)) return i;
            return -1;
        }

        /// <summary>Text of a type or a datepart given as tokens, e.g. "varchar(10)".</summary>
        public static string Plain(IList<Node> nodes)
        {
            var sb = new StringBuilder();
            foreach (var x in nodes)
            {
                if (x.IsGroup) sb.Append('(').Append(string.Join(",", SplitCommas(x.Kids).Select(Plain))).Append(')');
                else sb.Append(x.T.Text);
            }
            return sb.ToString();
        }
    }

    /// <summary>Rewrites T-SQL expressions / query text (node lists) into SQLite.</summary>
    internal sealed class Rewriter
    {
        private readonly Engine engine;
        public Rewriter(Engine engine) { this.engine = engine; }

        private static readonly HashSet<string> Hints = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        { "NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "READUNCOMMITTED", "READCOMMITTED", "TABLOCK", "TABLOCKX", "PAGLOCK", "XLOCK", "NOWAIT", "SERIALIZABLE", "REPEATABLEREAD", "INDEX", "FASTFIRSTROW" };

        private static readonly Dictionary<string, string> Renamed = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase)
        {
            { "ISNULL", "IFNULL" }, { "LEFT", "__LEFT" }, { "RIGHT", "__RIGHT" }, { "COUNT_BIG", "COUNT" }, { "REPLACE", "__REPLACE" },
            { "GETUTCDATE", "__GETUTCDATE" }, { "SYSDATETIME", "GETDATE" }, { "CURRENT_TIMESTAMP", "GETDATE" }, { "LOG", "__LOG" }
        };

        private static readonly HashSet<string> DatePartFuncs = new HashSet<string>(StringComparer.OrdinalIgnoreCase) { "DATEADD", "DATEDIFF", "DATEPART", "DATENAME" };

        public List<Node> Rewrite(List<Node> nodes)
        {
            var a = Tokens(nodes);
            a = Top(a);
            a = Additions(a);
            a = Divisions(a);
            a = DateLiterals(a);
            return a;
        }

        public static bool IsSelectGroup(Node x) { return x.IsParen && x.Kids.Count > 0 && x.Kids[0].IsWord("SELECT"); }

        private static bool SetOperand(List<Node> before, Node next)
        {
            var prev = before.Count > 0 ? before[before.Count - 1] : null;
            bool afterSetOp = prev != null && (prev.IsWord("UNION") || prev.IsWord("ALL") || prev.IsWord("EXCEPT") || prev.IsWord("INTERSECT"));
            return (afterSetOp || prev == null) && next != null && (next.IsWord("UNION") || next.IsWord("EXCEPT") || next.IsWord("INTERSECT"))
                || afterSetOp && (next == null || next.IsWord("ORDER") || next.IsOp(";"));
        }

        private static bool InsertSource(List<Node> before)
        {
            int c = before.Count, k = c > 0 && before[c - 1].IsParen ? c - 2 : c - 1;
            return k >= 1 && (before[k].IsName || (before[k].T != null && before[k].T.Kind == TokKind.Ident)) && before[k - 1].IsWord("INTO");
        }

        // names, functions, variables, hints (recursive)
        private List<Node> Tokens(List<Node> nodes)
        {
            var r = new List<Node>();
            for (int i = 0; i < nodes.Count; i++)
            {
                var x = nodes[i];
                if (x.IsGroup)
                {
                    // table hints: WITH (NOLOCK) or (NOLOCK) right after a name
                    if (x.IsParen && x.Kids.Count > 0 && x.Kids.All(k => k.IsOp(",") || (k.T != null && Hints.Contains(k.T.Text)) || k.IsParen)
                        && x.Kids[0].T != null && Hints.Contains(x.Kids[0].T.Text))
                    {
                        if (r.Count > 0 && r[r.Count - 1].IsWord("WITH")) r.RemoveAt(r.Count - 1);
                        continue;
                    }
                    // (SELECT ...) as an operand of UNION/EXCEPT/INTERSECT or as the source of INSERT INTO t [(...)]: SQLite takes it bare
                    if (IsSelectGroup(x) && (SetOperand(r, i + 1 < nodes.Count ? nodes[i + 1] : null) || InsertSource(r)))
                    {
                        r.AddRange(Tokens(x.Kids));
                        continue;
                    }
                    r.Add(new Node(Tokens(x.Kids), x.IsCase));
                    continue;
                }
                var t = x.T;
                // INFORMATION_SCHEMA.X -> the stand-in's view __is_x (see Engine.CatalogViews)
                if (t.Kind == TokKind.Word && t.Up == "INFORMATION_SCHEMA" && i + 2 < nodes.Count && nodes[i + 1].IsOp(".") && nodes[i + 2].T != null)
                {
                    string view = nodes[i + 2].T.Text;
                    r.Add(new Node(new Tok(TokKind.Ident, "__is_" + view.ToLowerInvariant())));
                    i += 2;
                    bool aliased = i + 1 < nodes.Count && (nodes[i + 1].IsWord("AS") || nodes[i + 1].IsName);
                    if (!aliased) { r.Add(Node.W("AS")); r.Add(new Node(new Tok(TokKind.Ident, view))); }
                    continue;
                }
                // dbo. / db.dbo. / db..name prefixes
                if ((x.IsName || t.Kind == TokKind.Word) && i + 1 < nodes.Count && nodes[i + 1].IsOp("."))
                {
                    if (string.Equals(t.Text, "dbo", StringComparison.OrdinalIgnoreCase) && i + 2 < nodes.Count && !nodes[i + 2].IsOp("*"))
                    {
                        if (r.Count >= 2 && r[r.Count - 1].IsOp(".") && (r[r.Count - 2].IsName)) r.RemoveRange(r.Count - 2, 2);
                        // dbo.Function(...) of db/
                        var nx = nodes[i + 2];
                        if (nx.T != null && i + 3 < nodes.Count && nodes[i + 3].IsParen && engine.IsFunction(nx.T.Text))
                        {
                            r.AddRange(Udf(nx.T.Text, nodes[i + 3]));
                            i += 3; continue;
                        }
                        i++; continue;
                    }
                    if (i + 2 < nodes.Count && nodes[i + 2].IsOp(".") && (string.Equals(t.Text, "SPM", StringComparison.OrdinalIgnoreCase) || t.Kind == TokKind.Ident || t.Kind == TokKind.Word))
                    {
                        // db..name
                        if (i + 3 < nodes.Count && nodes[i + 3].IsName && !(r.Count > 0 && r[r.Count - 1].IsOp("."))) { i += 2; continue; }
                    }
                }
                if (t.Kind == TokKind.Var)
                {
                    string u = t.Up;
                    if (u == "@@IDENTITY") { r.Add(Node.V("@__identity")); continue; }
                    if (u == "@@ROWCOUNT") { r.Add(Node.V("@__rowcount")); continue; }
                    if (u == "@@TRANCOUNT") { r.Add(Node.V("@__trancount")); continue; }
                    if (u == "@@ERROR") { r.Add(Node.V("@__error")); continue; }
                    if (u == "@@SPID") { r.Add(Node.V("@__spid")); continue; }
                    if (u == "@@VERSION") { r.Add(Node.S("Microsoft SQL Server 2012 (SQLite stand-in)")); continue; }
                    if (u == "@@SERVERNAME") { r.Add(Node.S("SPMSQL")); continue; }
                    if (u == "@@DATEFIRST") { r.Add(Node.N("7")); continue; }
                    r.Add(x); continue;
                }
                if (t.Kind == TokKind.Word && i + 1 < nodes.Count && nodes[i + 1].IsParen)
                {
                    var g = nodes[i + 1];
                    string u = t.Up;
                    if (u == "SCOPE_IDENTITY") { r.Add(Node.V("@__identity")); i++; continue; }
                    if (u == "CONVERT" || u == "TRY_CONVERT")
                    {
                        var args = SplitCommas(g.Kids);
                        var newArgs = new List<List<Node>> { new List<Node> { Node.S(TSql.Plain(args[0])) } };
                        for (int k = 1; k < args.Count; k++) newArgs.Add(Tokens(args[k]));
                        r.Add(Node.W("__CONVERT")); r.Add(Node.Paren(TSql.JoinCommas(newArgs))); i++; continue;
                    }
                    if (u == "CAST" || u == "TRY_CAST")
                    {
                        int asAt = -1;
                        for (int k = g.Kids.Count - 1; k >= 0; k--) if (g.Kids[k].IsWord("AS")) { asAt = k; break; }
                        if (asAt > 0)
                        {
                            var expr = Tokens(g.Kids.Take(asAt).ToList());
                            var type = TSql.Plain(g.Kids.Skip(asAt + 1).ToList());
                            r.Add(Node.W("__CONVERT")); r.Add(Node.Paren(TSql.JoinCommas(new[] { new List<Node> { Node.S(type) }, expr }))); i++; continue;
                        }
                    }
                    if (DatePartFuncs.Contains(u))
                    {
                        var args = SplitCommas(g.Kids);
                        var newArgs = new List<List<Node>> { new List<Node> { Node.S(TSql.Plain(args[0])) } };
                        for (int k = 1; k < args.Count; k++) newArgs.Add(Tokens(args[k]));
                        r.Add(Node.W(u)); r.Add(Node.Paren(TSql.JoinCommas(newArgs))); i++; continue;
                    }
                    if (u == "OBJECT_ID" || u == "COL_LENGTH" || u == "IDENT_CURRENT")
                    {
                        r.Add(Node.W("__" + u)); r.Add(new Node(Tokens(g.Kids), false)); i++; continue;
                    }
                    string rn;
                    if (Renamed.TryGetValue(u, out rn)) { r.Add(Node.W(rn)); r.Add(new Node(Tokens(g.Kids), false)); i++; continue; }
                    if (engine.IsFunction(t.Text) && !(r.Count > 0 && r[r.Count - 1].IsOp(".")))
                    {
                        r.AddRange(Udf(t.Text, g)); i++; continue;
                    }
                }
                if (t.Kind == TokKind.Word && (t.Up == "CURRENT_TIMESTAMP")) { r.Add(Node.W("GETDATE")); r.Add(Node.Paren(new List<Node>())); continue; }
                if (t.Kind == TokKind.Word && t.Up == "NOLOCK") continue;
                r.Add(x);
            }
            return r;
        }

        private List<Node> Udf(string name, Node argGroup)
        {
            var args = new List<List<Node>> { new List<Node> { Node.S(name) } };
            if (argGroup.Kids.Count > 0) foreach (var a in SplitCommas(argGroup.Kids)) args.Add(Tokens(a));
            return new List<Node> { Node.W("__UDF"), Node.Paren(TSql.JoinCommas(args)) };
        }

        private static List<List<Node>> SplitCommas(List<Node> n) { return TSql.SplitCommas(n); }

        // SELECT [DISTINCT] TOP n ... -> ... LIMIT n (recursive)
        private List<Node> Top(List<Node> nodes)
        {
            var r = new List<Node>();
            Node limit = null;
            int insertAt = -1;
            foreach (var x0 in nodes)
            {
                var x = x0.IsGroup ? new Node(Top(x0.Kids), x0.IsCase) : x0;
                r.Add(x);
            }
            for (int i = 0; i < r.Count; i++)
            {
                if (!r[i].IsWord("SELECT")) continue;
                int j = i + 1;
                if (j < r.Count && (r[j].IsWord("DISTINCT") || r[j].IsWord("ALL"))) j++;
                if (j >= r.Count || !r[j].IsWord("TOP")) continue;
                int k = j + 1;
                Node n = k < r.Count ? r[k] : null;
                int len = 2;
                bool percent = k + 1 < r.Count && r[k + 1].IsWord("PERCENT");
                if (percent) len++;
                if (k + len - 1 < r.Count && r[k + len - 1].IsWord("WITH") && k + len < r.Count && r[k + len].IsWord("TIES")) len += 2;
                r.RemoveRange(j, len);
                if (!percent && n != null) { limit = n; insertAt = FindSelectEnd(r, j); r.Insert(insertAt, Node.W("LIMIT")); r.Insert(insertAt + 1, limit); }
            }
            return r;
        }

        private static int FindSelectEnd(List<Node> r, int from)
        {
            for (int i = from; i < r.Count; i++)
                if (r[i].IsWord("UNION") || r[i].IsWord("EXCEPT") || r[i].IsWord("INTERSECT") || r[i].IsOp(";")) return i;
            return r.Count;
        }

        // a + b -> __ADD(a, b) (T-SQL + adds numbers and joins strings)
        private static readonly HashSet<string> MulOps = new HashSet<string> { "*", "/", "%" };
        private static readonly HashSet<string> AddOps = new HashSet<string> { "+", "-", "&", "|", "^", "||" };

        private List<Node> Additions(List<Node> nodes)
        {
            var src = nodes.Select(x => x.IsGroup ? new Node(Additions(x.Kids), x.IsCase) : x).ToList();
            var r = new List<Node>();
            int i = 0;
            while (i < src.Count)
            {
                int start = i;
                var first = Operand(src, ref i);
                if (first == null) { r.Add(src[i]); i++; continue; }
                // chain
                var terms = new List<List<Node>> { first };
                var ops = new List<string>();
                while (i < src.Count && src[i].T != null && src[i].T.Kind == TokKind.Op && (MulOps.Contains(src[i].T.Text) || AddOps.Contains(src[i].T.Text)))
                {
                    int save = i;
                    string op = src[i].T.Text; i++;
                    var next = Operand(src, ref i);
                    if (next == null) { i = save; break; }
                    ops.Add(op); terms.Add(next);
                }
                if (!ops.Contains("+") && !(ops.Contains("-") && terms.Any(DateLike))) { for (int k = start; k < i; k++) r.Add(src[k]); continue; }
                // group multiplicative runs, then fold additive operators left to right
                var groups = new List<List<Node>> { new List<Node>(terms[0]) };
                var addOps = new List<string>();
                for (int k = 0; k < ops.Count; k++)
                {
                    if (MulOps.Contains(ops[k])) { groups[groups.Count - 1].Add(Node.O(ops[k])); groups[groups.Count - 1].AddRange(terms[k + 1]); }
                    else { addOps.Add(ops[k]); groups.Add(new List<Node>(terms[k + 1])); }
                }
                var acc = groups[0];
                for (int k = 0; k < addOps.Count; k++)
                {
                    if (addOps[k] == "+")
                        acc = new List<Node> { Node.W("__ADD"), Node.Paren(TSql.JoinCommas(new[] { acc, groups[k + 1] })) };
                    else if (addOps[k] == "-" && (DateLike(acc) || DateLike(groups[k + 1])))
                        acc = new List<Node> { Node.W("__SUB"), Node.Paren(TSql.JoinCommas(new[] { acc, groups[k + 1] })) };
                    else
                    {
                        var g = new List<Node>(acc) { Node.O(addOps[k]) };
                        g.AddRange(groups[k + 1]);
                        acc = new List<Node> { Node.Paren(g) };
                    }
                }
                r.AddRange(acc);
            }
            return r;
        }

        // x / y with a decimal column on either side divides as decimals (SQLite stores whole decimals as integers)
        private List<Node> Divisions(List<Node> nodes)
        {
            var r = nodes.Select(x => x.IsGroup ? new Node(Divisions(x.Kids), x.IsCase) : x).ToList();
            for (int i = r.Count - 2; i > 0; i--)
            {
                if (!r[i].IsOp("/")) continue;
                int j = i + 1;
                while (j + 2 < r.Count && r[j + 1].IsOp(".")) j += 2;
                if (DecimalName(r[i - 1]) || DecimalName(r[j])) { r.Insert(i, Node.N("1.0")); r.Insert(i, Node.O("*")); }
            }
            return r;
        }

        private bool DecimalName(Node x)
        {
            return x.T != null && (x.T.Kind == TokKind.Ident || x.IsName) && engine.IsDecimalColumn(x.T.Text);
        }

        /// <summary>An operand that may hold a date (datetime arithmetic needs __SUB).</summary>
        private bool DateLike(List<Node> nodes)
        {
            foreach (var x in nodes)
            {
                if (x.IsGroup) { if (DateLike(x.Kids)) return true; continue; }
                if (x.IsWord("GETDATE") || x.IsWord("DATEADD") || x.IsWord("__GETUTCDATE") || x.IsWord("__ADD") || x.IsWord("__SUB")) return true;
                if ((x.T.Kind == TokKind.Ident || x.IsName) && engine.IsDateColumn(x.T.Text)) return true;
            }
            return false;
        }

        /// <summary>Reads one operand (with unary signs, dotted names and call parentheses) or returns null.</summary>
        private static List<Node> Operand(List<Node> src, ref int i)
        {
            int st = i;
            var r = new List<Node>();
            while (i < src.Count && (src[i].IsOp("-") || src[i].IsOp("+") || src[i].IsOp("~"))) r.Add(src[i++]);
            if (i >= src.Count) { i = st; return null; }
            var x = src[i];
            bool ok = false;
            if (x.IsGroup) { r.Add(x); i++; ok = true; }
            else if (x.T.Kind == TokKind.Num || x.T.Kind == TokKind.Str || x.T.Kind == TokKind.Var || x.T.Kind == TokKind.Blob || x.IsWord("NULL"))
            { r.Add(x); i++; ok = true; }
            else if (x.T.Kind == TokKind.Ident || x.T.Kind == TokKind.Word)
            {
                bool call = i + 1 < src.Count && src[i + 1].IsParen;
                if (call || x.IsName)
                {
                    r.Add(x); i++;
                    while (i + 1 < src.Count && src[i].IsOp(".") && (src[i + 1].T != null && (src[i + 1].T.Kind == TokKind.Ident || src[i + 1].T.Kind == TokKind.Word || src[i + 1].IsOp("*"))))
                    { r.Add(src[i]); r.Add(src[i + 1]); i += 2; }
                    if (i < src.Count && src[i].IsParen) { r.Add(src[i]); i++; }
                    ok = true;
                }
            }
            if (!ok) { i = st; return null; }
            return r;
        }

        // 'literal' compared with / given to a datetime or bit column -> stored form
        private List<Node> DateLiterals(List<Node> nodes)
        {
            var r = nodes.Select(x => x.IsGroup ? new Node(DateLiterals(x.Kids), x.IsCase) : x).ToList();
            for (int i = 0; i < r.Count; i++)
            {
                if (r[i].T == null || r[i].T.Kind != TokKind.Str) continue;
                string col = null;
                if (i >= 2 && IsCmp(r[i - 1])) col = ColumnBefore(r, i - 2);
                else if (i + 2 < r.Count && IsCmp(r[i + 1])) col = ColumnAt(r, i + 2);
                else if (i >= 2 && r[i - 1].IsWord("BETWEEN")) col = ColumnBefore(r, i - 2);
                else if (i >= 4 && r[i - 1].IsWord("AND") && r[i - 3].IsWord("BETWEEN")) col = ColumnBefore(r, i - 4);
                if (col == null) continue;
                r[i] = Node.S(engine.StoredLiteral(col, r[i].T.Text));
            }
            return r;
        }

        internal static bool IsCmp(Node x)
        {
            return x.T != null && x.T.Kind == TokKind.Op && (x.T.Text == "=" || x.T.Text == "<" || x.T.Text == ">" || x.T.Text == "<=" || x.T.Text == ">=" || x.T.Text == "<>" || x.T.Text == "!=");
        }

        private static string ColumnBefore(List<Node> r, int i)
        {
            if (i < 0 || r[i].T == null) return null;
            if (r[i].T.Kind == TokKind.Ident || (r[i].T.Kind == TokKind.Word && r[i].IsName)) return r[i].T.Text;
            return null;
        }

        private static string ColumnAt(List<Node> r, int i)
        {
            int j = i;
            while (j + 2 < r.Count && r[j + 1].IsOp(".")) j += 2;
            if (j + 1 < r.Count && r[j + 1].IsParen) return null;
            return ColumnBefore(r, j);
        }
    }
}
