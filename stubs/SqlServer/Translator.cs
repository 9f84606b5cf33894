// Stand-in for Microsoft SQL Server: turns the T-SQL the program sends into SQLite statements.
using System.Text;

namespace SqlServer;

/// <summary>
/// Turns T-SQL text into SQLite statements in three steps: it splits the text into tokens, cuts a
/// batch into statements, and rewrites each statement's tokens into SQLite syntax, with some
/// guesses at the result types of select-list items. Many T-SQL features come out only approximated
/// or dropped, as the comments below note.
/// </summary>
enum TT { Ws, Word, Var, Str, Num, Op, Hex }

sealed class Tok
{
    public TT T; public string S; public bool Q;   // S: identifier name, literal value (unquoted), or operator text; Q: quoted identifier
    public Tok(TT t, string s, bool q = false) { T = t; S = s; Q = q; }
    public bool Is(string kw) => T == TT.Word && !Q && S.Equals(kw, StringComparison.OrdinalIgnoreCase);
    public bool IsOp(string op) => T == TT.Op && S == op;
    public override string ToString() => Translator.Render(this);
}

/// <summary>What SQL Server would say of a select-list item: its type where SQLite cannot tell, and no name when it is an expression without alias.</summary>
sealed record Hint(ColType Type, bool Unnamed);

/// <summary>What the rewriting of expressions needs to know of the schema and parameters.</summary>
interface IContext
{
    ColType ColumnType(string column);      // declared type of a column of that name in any table, or null
    ColType ParamType(string name);         // type of a parameter or variable, or null
    bool IsTableVar(string name);
    string Catalog { get; }
    bool CatalogExists(string name);
}

static class Translator
{
    // ---------------- tokens ----------------
    public static List<Tok> Tokenize(string sql)
    {
        var r = new List<Tok>();
        int i = 0, n = sql.Length;
        while (i < n)
        {
            char c = sql[i];
            if (char.IsWhiteSpace(c)) { int j = i; while (j < n && char.IsWhiteSpace(sql[j])) j++; r.Add(new Tok(TT.Ws, sql[i..j])); i = j; continue; }
            if (c == '-' && i + 1 < n && sql[i + 1] == '-') { int j = sql.IndexOf('\n', i); if (j < 0) j = n; r.Add(new Tok(TT.Ws, "\n")); i = j; continue; }
            if (c == '/' && i + 1 < n && sql[i + 1] == '*') { int j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal); j = j < 0 ? n : j + 2; r.Add(new Tok(TT.Ws, " ")); i = j; continue; }
            if (c == '\'' || ((c == 'N' || c == 'n') && i + 1 < n && sql[i + 1] == '\''))
            {
                int j = c == '\'' ? i + 1 : i + 2; var sb = new StringBuilder();
                while (j < n) { if (sql[j] == '\'') { if (j + 1 < n && sql[j + 1] == '\'') { sb.Append('\''); j += 2; continue; } j++; break; } sb.Append(sql[j++]); }
                r.Add(new Tok(TT.Str, sb.ToString())); i = j; continue;
            }
            if (c == '[' || c == '"')
            {
                char close = c == '[' ? ']' : '"'; int j = i + 1; var sb = new StringBuilder();
                while (j < n) { if (sql[j] == close) { if (j + 1 < n && sql[j + 1] == close) { sb.Append(close); j += 2; continue; } j++; break; } sb.Append(sql[j++]); }
                r.Add(new Tok(TT.Word, sb.ToString(), true)); i = j; continue;
            }
            if (c == '0' && i + 1 < n && (sql[i + 1] == 'x' || sql[i + 1] == 'X'))
            {
                int j = i + 2; while (j < n && Uri.IsHexDigit(sql[j])) j++;
                r.Add(new Tok(TT.Hex, sql[(i + 2)..j])); i = j; continue;
            }
            if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(sql[i + 1])))
            {
                int j = i; while (j < n && (char.IsDigit(sql[j]) || sql[j] == '.')) j++;
                if (j < n && (sql[j] == 'e' || sql[j] == 'E') && j + 1 < n && (char.IsDigit(sql[j + 1]) || sql[j + 1] == '-' || sql[j + 1] == '+')) { j += 2; while (j < n && char.IsDigit(sql[j])) j++; }
                r.Add(new Tok(TT.Num, sql[i..j])); i = j; continue;
            }
            if (c == '@')
            {
                int j = i + 1; while (j < n && (sql[j] == '@' || IsIdent(sql[j]))) j++;
                r.Add(new Tok(TT.Var, sql[i..j])); i = j; continue;
            }
            if (IsIdent(c) || c == '#' || c == '$')
            {
                int j = i + 1; while (j < n && (IsIdent(sql[j]) || sql[j] == '#' || sql[j] == '$')) j++;
                var w = sql[i..j]; r.Add(new Tok(TT.Word, w, w.StartsWith('#'))); i = j; continue;
            }
            if (i + 1 < n)
            {
                var two = sql.Substring(i, 2);
                if (two is "<=" or ">=" or "<>" or "!=" or "!<" or "!>" or "||" or "+=" or "-=" or "*=" or "/=")
                { r.Add(new Tok(TT.Op, two)); i += 2; continue; }
            }
            r.Add(new Tok(TT.Op, c.ToString())); i++;
        }
        return r;
    }

    static bool IsIdent(char c) => char.IsLetterOrDigit(c) || c == '_';

    public static string Render(Tok t) => t.T switch
    {
        TT.Word => t.Q ? "\"" + t.S.Replace("\"", "\"\"") + "\"" : t.S,
        TT.Str => "'" + t.S.Replace("'", "''") + "'",
        TT.Hex => "X'" + (t.S.Length % 2 == 1 ? "0" + t.S : t.S) + "'",
        _ => t.S,
    };
    public static string Render(IEnumerable<Tok> ts) { var sb = new StringBuilder(); foreach (var t in ts) sb.Append(Render(t)); return sb.ToString().Trim(); }
    public static string Quote(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";
    public static string Lit(string s) => "'" + s.Replace("'", "''") + "'";

    /// <summary>Tokens without whitespace.</summary>
    public static List<Tok> Sig(IEnumerable<Tok> ts) => ts.Where(t => t.T != TT.Ws).ToList();

    // ---------------- statements ----------------
    static readonly HashSet<string> Starters = new(StringComparer.OrdinalIgnoreCase) {
        "SELECT", "INSERT", "UPDATE", "DELETE", "SET", "DECLARE", "CREATE", "DROP", "ALTER", "MERGE", "EXEC", "EXECUTE", "USE", "TRUNCATE",
        "BACKUP", "RESTORE", "DBCC", "PRINT", "IF", "BEGIN", "COMMIT", "ROLLBACK", "GO", "SAVE" };

    /// <summary>Splits a batch into statements (on ';', GO and where a new statement keyword starts at the top level).</summary>
    public static List<List<Tok>> Split(List<Tok> toks)
    {
        var res = new List<List<Tok>>();
        var cur = new List<Tok>();
        int depth = 0; string head = null; bool seenSet = false, seenBody = false, ifBody = false; int blockDepth = 0;
        Tok prev = null;
        void Flush() { if (Sig(cur).Count > 0) res.Add(cur); cur = new List<Tok>(); head = null; seenSet = seenBody = ifBody = false; blockDepth = 0; prev = null; }
        foreach (var t in toks)
        {
            if (t.T == TT.Ws) { cur.Add(t); continue; }
            if (t.IsOp("(")) depth++;
            else if (t.IsOp(")")) depth--;
            if (depth == 0 && t.IsOp(";") && blockDepth == 0) { Flush(); continue; }
            if (depth == 0 && t.T == TT.Word && !t.Q)
            {
                string u = t.S.ToUpperInvariant();
                // GO is taken here as a statement separator. SQL Server itself does not accept GO,
                // because it is a batch separator that client tools handle, so a batch that
                // contains it fails there.
                if (u == "GO" && blockDepth == 0) { Flush(); continue; }
                if (head == "WITH" && prev != null && prev.IsOp(")") && u is "SELECT" or "INSERT" or "UPDATE" or "DELETE" or "MERGE") { head = u; cur.Add(t); prev = t; continue; }   // WITH cte AS (...) <statement>
                if (head != null && Starters.Contains(u) && blockDepth == 0 && !Continues(u, head, prev, seenSet, seenBody))
                {
                    if (head == "IF" && !ifBody) { ifBody = true; head = u; if (u == "BEGIN") blockDepth = 1; cur.Add(t); prev = t; continue; }
                    Flush();
                }
                else if (head != null && blockDepth > 0)
                {
                    if (u == "BEGIN" && !(prev != null && prev.Is("END"))) blockDepth++;
                    else if (u == "END") { blockDepth--; if (blockDepth == 0) { cur.Add(t); Flush(); continue; } }
                }
                if (head == null) { head = u; }
                else if (u == "SET") seenSet = true;
                else if (u is "SELECT" or "VALUES") seenBody = true;
            }
            cur.Add(t); prev = t;
        }
        Flush();
        return res;
    }

    static bool Continues(string kw, string head, Tok prev, bool seenSet, bool seenBody)
    {
        if (prev == null) return true;
        if (prev.IsOp("(") || prev.IsOp(",")) return true;
        if (prev.Is("UNION") || prev.Is("ALL") || prev.Is("EXCEPT") || prev.Is("INTERSECT") || prev.Is("THEN") || prev.Is("WITH") || prev.Is("EXISTS") || prev.Is("NOT") || prev.Is("FOR")) return true;
        if (prev.Is("ON") && kw is "DELETE" or "UPDATE") return true;
        if (prev.Is("AS") && kw == "SELECT") return true;
        if (head == "IF" && kw != "IF") return false;
        switch (kw)
        {
            case "SET": return (head == "UPDATE" && !seenSet) || head == "ALTER" || head == "MERGE" || prev.Is("UPDATE") || prev.Is("DELETE");
            case "SELECT": return head == "INSERT" && !seenBody || head == "CREATE" || head == "ALTER";
            case "INSERT": case "UPDATE": case "DELETE": return head == "MERGE";
            case "BEGIN": return false;
            case "EXEC": case "EXECUTE": return head == "INSERT" && !seenBody;
            default: return false;
        }
    }

    // ---------------- expressions ----------------
    static readonly HashSet<string> Hints = new(StringComparer.OrdinalIgnoreCase) {
        "NOLOCK", "UPDLOCK", "ROWLOCK", "READPAST", "HOLDLOCK", "TABLOCK", "TABLOCKX", "NOWAIT", "PAGLOCK", "XLOCK", "READUNCOMMITTED",
        "READCOMMITTED", "SERIALIZABLE", "REPEATABLEREAD", "INDEX", "FORCESEEK", "NOEXPAND", "READCOMMITTEDLOCK" };

    /// <summary>Rewrites T-SQL syntax inside one statement into SQLite's: names, literals, hints, TOP, functions, CONVERT, '+', table variables.</summary>
    public static List<Tok> Rewrite(List<Tok> src, IContext ctx)
    {
        var t = new List<Tok>(src.Count);
        // pass 1: names, hints, simple functions
        for (int i = 0; i < src.Count; i++)
        {
            var k = src[i];
            if (k.T == TT.Word && !k.Q && (k.Is("dbo") || k.Is("master") || k.Is("tempdb") || k.Is("model") || k.Is("msdb")) || (k.T == TT.Word && k.Q && k.S.Equals("dbo", StringComparison.OrdinalIgnoreCase)))
            {
                int j = NextSig(src, i);
                if (j > 0 && src[j].IsOp("."))
                {
                    int j2 = NextSig(src, j);
                    if (j2 > 0 && src[j2].IsOp(".")) { i = j2; continue; }                  // master..x
                    if (k.Is("dbo") || k.Q) { i = j; continue; }                               // dbo.x
                    if (j2 > 0 && src[j2].Is("dbo")) { int j3 = NextSig(src, j2); if (j3 > 0 && src[j3].IsOp(".")) { i = j3; continue; } }
                }
            }
            if (k.Is("WITH") || k.IsOp("("))
            {
                int j = k.IsOp("(") ? i : NextSig(src, i);
                if (j > 0 && src[j].IsOp("("))
                {
                    int close = Match(src, j);
                    var inner = Sig(src.GetRange(j + 1, Math.Max(0, close - j - 1)));
                    // Locking and index hints such as NOLOCK or UPDLOCK are removed here, so no
                    // lock or index behaviour of SQL Server is reproduced.
                    if (close > 0 && inner.Count > 0 && inner.All(x => x.IsOp(",") || (x.T == TT.Word && Hints.Contains(x.S)) || x.T == TT.Num || x.IsOp("(") || x.IsOp(")")) && inner.Any(x => x.T == TT.Word && Hints.Contains(x.S) && !x.Is("INDEX")) )
                    { i = close; t.Add(new Tok(TT.Ws, " ")); continue; }
                }
            }
            if (k.Is("COLLATE"))
            {
                int j = NextSig(src, i);
                // Every collation name collapses to SQLite's BINARY or NOCASE, and
                // DATABASE_DEFAULT is dropped. Accent sensitivity and language-specific ordering,
                // which SQL Server collations carry, are lost.
                if (j > 0) { var name = src[j].S; i = j; if (!name.Equals("DATABASE_DEFAULT", StringComparison.OrdinalIgnoreCase)) { t.Add(new Tok(TT.Word, "COLLATE")); t.Add(new Tok(TT.Ws, " ")); t.Add(new Tok(TT.Word, name.Contains("_CS", StringComparison.OrdinalIgnoreCase) || name.Contains("_BIN", StringComparison.OrdinalIgnoreCase) || name.Equals("BINARY", StringComparison.OrdinalIgnoreCase) ? "BINARY" : "NOCASE")); } continue; }
            }
            if (k.T == TT.Var)
            {
                string u = k.S.ToUpperInvariant();
                if (u == "@@IDENTITY") { t.Add(new Tok(TT.Word, "__identity()")); continue; }
                if (u == "@@TRANCOUNT") { t.Add(new Tok(TT.Word, "__trancount()")); continue; }
                if (u == "@@ROWCOUNT") { t.Add(new Tok(TT.Word, "__rowcount()")); continue; }
                // @@VERSION, @@SERVERNAME and @@SPID give fixed values here. In SQL Server they
                // reflect the actual server and the current session id.
                if (u == "@@VERSION") { t.Add(new Tok(TT.Str, "Microsoft SQL Server 2012 (stand-in on SQLite)")); continue; }
                if (u == "@@SERVERNAME") { t.Add(new Tok(TT.Str, "SQLSTANDIN")); continue; }
                if (u == "@@SPID") { t.Add(new Tok(TT.Num, "51")); continue; }
                if (ctx.IsTableVar(k.S)) { t.Add(new Tok(TT.Word, k.S, true)); continue; }
            }
            if (k.T == TT.Word && !k.Q)
            {
                int j = NextSig(src, i);
                bool call = j > 0 && src[j].IsOp("(");
                string u = k.S.ToUpperInvariant();
                if (call)
                {
                    int close = Match(src, j);
                    bool empty = close == NextSig(src, j);
                    switch (u)
                    {
                        case "GETDATE" or "CURRENT_TIMESTAMP" or "SYSDATETIME" when empty: t.Add(new Tok(TT.Word, "strftime('%Y-%m-%d %H:%M:%f','now','localtime')")); i = close; continue;
                        case "GETUTCDATE" or "SYSUTCDATETIME" when empty: t.Add(new Tok(TT.Word, "strftime('%Y-%m-%d %H:%M:%f','now')")); i = close; continue;
                        case "SCOPE_IDENTITY" when empty: t.Add(new Tok(TT.Word, "__identity()")); i = close; continue;
                        case "NEWID" when empty: t.Add(new Tok(TT.Word, "__newid()")); i = close; continue;
                        // SQL Server's ISNULL converts the replacement value to the first
                        // argument's type, which can truncate it. SQLite's ifnull keeps each
                        // value's own type.
                        case "ISNULL": t.Add(new Tok(TT.Word, "ifnull")); continue;
                        case "OBJECT_ID":
                        {
                            // OBJECT_ID('name') -> the id the catalog views give that table or view, else NULL
                            var arg = src.GetRange(j + 1, close - j - 1).FirstOrDefault(x => x.T == TT.Str)?.S ?? "";
                            string nm = arg.Split('.')[^1].Trim('[', ']').Replace("'", "''");
                            // SQL Server's OBJECT_ID also finds procedures, functions and other
                            // objects, and it honours the schema and the optional type argument.
                            // This lookup matches only tables and views by the last part of the
                            // name and ignores any second argument.
                            t.Add(new Tok(TT.Word, $"(SELECT id FROM (SELECT rowid AS id, name FROM sqlite_master WHERE type IN ('table','view') UNION ALL SELECT rowid + 1000000, name FROM sqlite_temp_master WHERE type = 'table') WHERE name = '{nm}' COLLATE NOCASE LIMIT 1)"));
                            i = close; continue;
                        }
                        case "DB_ID":
                        {
                            var arg = src.GetRange(j + 1, close - j - 1).FirstOrDefault(x => x.T == TT.Str)?.S;
                            // Every existing catalog gets id 1, and so does a call with no string
                            // argument. SQL Server gives each database its own id.
                            t.Add(new Tok(TT.Word, arg == null || ctx.CatalogExists(arg) ? "1" : "NULL")); i = close; continue;
                        }
                        case "DB_NAME" when empty: t.Add(new Tok(TT.Str, ctx.Catalog)); i = close; continue;
                        // SQL Server's LEN ignores trailing spaces. SQLite's length counts them,
                        // so for example 'ab ' gives 3 here and 2 in SQL Server.
                        case "LEN": t.Add(new Tok(TT.Word, "length")); continue;
                        // With a negative start the two differ. SQL Server's SUBSTRING('abc', -1,
                        // 3) gives 'a', while SQLite's substr counts a negative start from the end
                        // and gives 'c'.
                        case "SUBSTRING": t.Add(new Tok(TT.Word, "substr")); continue;
                        case "CHARINDEX": t.Add(new Tok(TT.Word, "__charindex")); continue;
                        case "DATEADD": t.Add(new Tok(TT.Word, "__dateadd")); t.Add(src[j]); t.Add(new Tok(TT.Str, src[NextSig(src, j)].S)); i = NextSig(src, j); continue;
                        case "DATEDIFF": t.Add(new Tok(TT.Word, "__datediff")); t.Add(src[j]); t.Add(new Tok(TT.Str, src[NextSig(src, j)].S)); i = NextSig(src, j); continue;
                        case "DATEPART": t.Add(new Tok(TT.Word, "__datepart")); t.Add(src[j]); t.Add(new Tok(TT.Str, src[NextSig(src, j)].S)); i = NextSig(src, j); continue;
                        case "YEAR" or "MONTH" or "DAY": t.Add(new Tok(TT.Word, "__datepart")); t.Add(src[j]); t.Add(new Tok(TT.Str, u)); t.Add(new Tok(TT.Op, ",")); i = j; continue;
                        case "CONVERT" or "TRY_CONVERT":
                        {
                            // CONVERT(type, expr[, style]) -> __convert('type', expr[, style])
                            int comma = j + 1, d = 0;
                            for (; comma < close; comma++) { if (src[comma].IsOp("(")) d++; else if (src[comma].IsOp(")")) d--; else if (d == 0 && src[comma].IsOp(",")) break; }
                            t.Add(new Tok(TT.Word, "__convert")); t.Add(new Tok(TT.Op, "("));
                            t.Add(new Tok(TT.Str, Render(src.GetRange(j + 1, comma - j - 1)))); i = comma - 1; continue;
                        }
                        case "CAST":
                        {
                            // CAST(expr AS type) -> __convert('type', expr)
                            int asAt = -1, d = 0;
                            for (int q = j + 1; q < close; q++) { if (src[q].IsOp("(")) d++; else if (src[q].IsOp(")")) d--; else if (d == 0 && src[q].Is("AS")) asAt = q; }
                            if (asAt > 0)
                            {
                                t.Add(new Tok(TT.Word, "__convert")); t.Add(new Tok(TT.Op, "(")); t.Add(new Tok(TT.Str, Render(src.GetRange(asAt + 1, close - asAt - 1)))); t.Add(new Tok(TT.Op, ","));
                                t.AddRange(Rewrite(src.GetRange(j + 1, asAt - j - 1), ctx)); t.Add(new Tok(TT.Op, ")")); i = close; continue;
                            }
                            break;
                        }
                    }
                }
                if (u == "CURRENT_TIMESTAMP") { t.Add(new Tok(TT.Word, "strftime('%Y-%m-%d %H:%M:%f','now','localtime')")); continue; }
                if (u is "SYSDATABASES" or "SYSOBJECTS") { t.Add(new Tok(TT.Word, "__" + u.ToLowerInvariant(), true)); continue; }
                var sg = Sig(t);
                if (sg.Count >= 2 && sg[^1].IsOp(".") && (sg[^2].Is("sys") || sg[^2].Is("INFORMATION_SCHEMA")))
                {
                    string view = (sg[^2].Is("sys") ? "sys_" : "is_") + u.ToLowerInvariant();
                    if (view is "sys_databases" or "sys_objects" or "sys_tables" or "sys_columns" or "is_tables" or "is_columns")
                    { RemoveLastSig(t); RemoveLastSig(t); t.Add(new Tok(TT.Word, view == "sys_databases" ? "__sysdatabases" : "__" + view, true)); continue; }
                }
            }
            t.Add(k);
        }
        t = RewriteTop(t);
        RewritePlus(t, ctx);
        RewriteDateCompare(t, ctx);
        if (t.Any(x => x.Is("JOIN"))) t = NestJoins(t);
        return t;
    }

    /// <summary>A JOIN B JOIN C ON c1 ON c2 (ON clauses deferred, as T-SQL allows) -> A JOIN (B JOIN C ON c1) ON c2.</summary>
    static List<Tok> NestJoins(List<Tok> t)
    {
        var opens = new List<int>(); var closes = new List<int>();
        var stack = new Stack<(int Depth, int Start, bool Nested)>();
        int depth = 0;
        for (int i = 0; i < t.Count; i++)
        {
            var k = t[i];
            if (k.IsOp("(")) depth++;
            else if (k.IsOp(")")) { depth--; while (stack.Count > 0 && stack.Peek().Depth > depth) stack.Pop(); }
            else if (k.Is("JOIN"))
            {
                int p = PrevSig(t, i);
                if (p >= 0 && t[p].Is("CROSS")) continue;
                if (stack.Count > 0 && stack.Peek().Depth == depth) { var top = stack.Pop(); stack.Push((top.Depth, top.Start, true)); }
                int start = NextSig(t, i);
                if (start > 0) stack.Push((depth, start, false));
            }
            else if (k.Is("ON") && stack.Count > 0 && stack.Peek().Depth == depth)
            {
                var j = stack.Pop();
                if (j.Nested) { opens.Add(j.Start); closes.Add(i); }
                if (stack.Count > 0 && stack.Peek().Depth == depth) { var top = stack.Pop(); stack.Push((top.Depth, top.Start, true)); }
            }
        }
        if (opens.Count == 0) return t;
        var r = new List<Tok>(t.Count + opens.Count * 2);
        for (int i = 0; i < t.Count; i++)
        {
            foreach (var _ in closes.Where(c => c == i)) r.Add(new Tok(TT.Op, ") "));
            foreach (var _ in opens.Where(o => o == i)) r.Add(new Tok(TT.Op, "("));
            r.Add(t[i]);
        }
        return r;
    }

    static void RemoveLastSig(List<Tok> t) { for (int i = t.Count - 1; i >= 0; i--) if (t[i].T != TT.Ws) { t.RemoveAt(i); return; } }

    public static int NextSig(List<Tok> t, int i) { for (int j = i + 1; j < t.Count; j++) if (t[j].T != TT.Ws) return j; return -1; }
    public static int PrevSig(List<Tok> t, int i) { for (int j = i - 1; j >= 0; j--) if (t[j].T != TT.Ws) return j; return -1; }

    /// <summary>Index of the parenthesis closing the one at i, or -1.</summary>
    public static int Match(List<Tok> t, int i)
    {
        int d = 0;
        for (int j = i; j < t.Count; j++) { if (t[j].IsOp("(")) d++; else if (t[j].IsOp(")")) { d--; if (d == 0) return j; } }
        return -1;
    }

    /// <summary>SELECT [DISTINCT] TOP n / TOP (n) ... -> SELECT ... LIMIT n at the end of that SELECT.</summary>
    static List<Tok> RewriteTop(List<Tok> t)
    {
        for (int i = 0; i < t.Count; i++)
        {
            if (!(t[i].Is("SELECT") || t[i].Is("UPDATE") || t[i].Is("DELETE"))) continue;
            int j = NextSig(t, i);
            if (j > 0 && (t[j].Is("DISTINCT") || t[j].Is("ALL"))) j = NextSig(t, j);
            if (j < 0 || !t[j].Is("TOP")) continue;
            int a = NextSig(t, j), end;
            if (a < 0) break;
            List<Tok> arg;
            if (a > 0 && t[a].IsOp("(")) { end = Match(t, a); arg = t.GetRange(a, end - a + 1); }
            else { end = a; arg = new List<Tok> { t[a] }; }
            int k = NextSig(t, end);
            // With PERCENT, SQL Server returns that share of the rows, but here the number becomes
            // a plain LIMIT count.
            if (k > 0 && t[k].Is("PERCENT")) end = k;
            k = NextSig(t, end);
            // WITH TIES is dropped, so rows that tie with the last one in ORDER BY are not added
            // as SQL Server would add them.
            if (k > 0 && t[k].Is("WITH") && NextSig(t, k) > 0 && t[NextSig(t, k)].Is("TIES")) end = NextSig(t, k);
            t.RemoveRange(j, end - j + 1);
            t.Insert(j, new Tok(TT.Ws, " "));
            // SQL Server limits an UPDATE TOP or DELETE TOP to n rows. Here every matching row is
            // changed.
            if (!t[i].Is("SELECT")) continue;    // UPDATE/DELETE TOP: limit dropped
            // end of this SELECT: the closing parenthesis of its enclosing level, or the end
            int d = 0, at = t.Count;
            for (int q = i + 1; q < t.Count; q++)
            {
                if (t[q].IsOp("(")) d++;
                else if (t[q].IsOp(")")) { if (d == 0) { at = q; break; } d--; }
                else if (d == 0 && t[q].IsOp(";")) { at = q; break; }
            }
            var lim = new List<Tok> { new Tok(TT.Ws, " "), new Tok(TT.Word, "LIMIT"), new Tok(TT.Ws, " ") };
            lim.AddRange(arg); lim.Add(new Tok(TT.Ws, " "));
            t.InsertRange(at, lim);
        }
        return t;
    }

    /// <summary>'+' between strings becomes '||': a neighbour is a string literal, a text parameter or a text column.</summary>
    static void RewritePlus(List<Tok> t, IContext ctx)
    {
        for (int i = 0; i < t.Count; i++)
        {
            if (!t[i].IsOp("+")) continue;
            int l = PrevSig(t, i), r = NextSig(t, i);
            if (l < 0 || r < 0) continue;
            if ((IsTextOperand(t, l, ctx, true) || IsTextOperand(t, r, ctx, false)) && !IsNumberOperand(t, l, ctx) && !IsNumberOperand(t, r, ctx)) t[i] = new Tok(TT.Op, "||");
        }
        // a chain a || b + c: once text, stays text
        for (int i = 0; i < t.Count; i++)
        {
            if (!t[i].IsOp("+")) continue;
            int l = PrevSig(t, i); int ll = l > 0 ? PrevSig(t, l) : -1;
            if (ll >= 0 && t[ll].IsOp("||")) t[i] = new Tok(TT.Op, "||");
        }
    }

    /// <summary>A datetime column compared with a string literal or text parameter: the string is read as a date (stored dates are 'yyyy-MM-dd HH:mm:ss.fff' text).</summary>
    static void RewriteDateCompare(List<Tok> t, IContext ctx)
    {
        bool IsDateCol(int i) => i >= 0 && t[i].T == TT.Word && ctx.ColumnType(t[i].S)?.Kind == Kind.DateTime && !(NextSig(t, i) is int n && n > 0 && t[n].IsOp("("));
        int ColumnAt(int i, bool left) { if (i < 0 || t[i].T != TT.Word) return -1; if (left) return i; int n = NextSig(t, i); return n > 0 && t[n].IsOp(".") ? NextSig(t, n) : i; }
        void ToDate(int i)
        {
            if (t[i].T == TT.Str && Conv.ParseDate(t[i].S) is DateTime d) t[i] = new Tok(TT.Str, Conv.DateText(d));
            else if (t[i].T == TT.Var && ctx.ParamType(t[i].S)?.IsText == true) t[i] = new Tok(TT.Word, "__convert('DATETIME', " + t[i].S + ")");
        }
        for (int i = 0; i < t.Count; i++)
        {
            if (t[i].T == TT.Op && t[i].S is "=" or "<>" or "!=" or "<" or ">" or "<=" or ">=")
            {
                int l = PrevSig(t, i), r = NextSig(t, i);
                if (l < 0 || r < 0) continue;
                int b = PrevSig(t, l); if (b > 0 && t[b].IsOp(".")) b = PrevSig(t, PrevSig(t, b));
                if (t[i].S == "=" && b >= 0 && (t[b].Is("SET") || t[b].IsOp(","))) continue;   // an assignment: the column's own rules store it
                if (IsDateCol(ColumnAt(l, true))) ToDate(r);
                else if (IsDateCol(ColumnAt(r, false))) ToDate(l);
            }
            else if (t[i].Is("BETWEEN") && IsDateCol(ColumnAt(PrevSig(t, i), true)))
            {
                int lo = NextSig(t, i), and = lo > 0 ? NextSig(t, lo) : -1, hi = and > 0 ? NextSig(t, and) : -1;
                if (lo > 0) ToDate(lo);
                if (hi > 0 && t[and].Is("AND")) ToDate(hi);
            }
        }
    }

    static readonly HashSet<string> TextFunctions = new(StringComparer.OrdinalIgnoreCase) { "upper", "lower", "ltrim", "rtrim", "trim", "substr", "replace", "char", "nchar", "quotename", "space", "replicate" };

    /// <summary>A number literal, a numeric parameter or a numeric column: with it '+' adds (int outranks nvarchar in T-SQL).</summary>
    static bool IsNumberOperand(List<Tok> t, int i, IContext ctx)
    {
        static bool Num(ColType c) => c?.Kind is Kind.Int or Kind.BigInt or Kind.SmallInt or Kind.TinyInt or Kind.Decimal or Kind.Money or Kind.Float or Kind.Real;
        int n = NextSig(t, i);
        if (t[i].T == TT.Word && n > 0 && t[n].IsOp(".")) { i = NextSig(t, n); n = i > 0 ? NextSig(t, i) : -1; if (i < 0) return false; }   // alias.column
        return t[i].T switch
        {
            TT.Num => true,
            TT.Var => Num(ctx.ParamType(t[i].S)),
            TT.Word => !(n > 0 && t[n].IsOp("(")) && Num(ctx.ColumnType(t[i].S)),
            _ => false,
        };
    }

    static bool IsTextOperand(List<Tok> t, int i, IContext ctx, bool left)
    {
        var k = t[i];
        if (k.T == TT.Str) return true;
        if (k.T == TT.Var) return ctx.ParamType(k.S)?.IsText == true;
        int open = -1, close = -1; string fn = null;
        if (k.T == TT.Word && !left) { int n = NextSig(t, i); if (n > 0 && t[n].IsOp("(")) { fn = k.S; open = n; close = Match(t, n); } else if (n > 0 && t[n].IsOp(".")) { int m = NextSig(t, n); if (m > 0) k = t[m]; } }
        if (left && k.IsOp(")"))
        {
            close = i; int d = 0, q = i;
            for (; q >= 0; q--) { if (t[q].IsOp(")")) d++; else if (t[q].IsOp("(")) { d--; if (d == 0) break; } }
            open = q; int f = q > 0 ? PrevSig(t, q) : -1;
            if (f >= 0 && t[f].T == TT.Word) fn = t[f].S;
        }
        if (fn != null)
        {
            // a function's result: text functions, CONVERT to a character type, ISNULL/COALESCE over text
            if (TextFunctions.Contains(fn)) return true;
            if (fn == "__convert") { int a = NextSig(t, open); return a > 0 && t[a].T == TT.Str && (t[a].S.Contains("CHAR", StringComparison.OrdinalIgnoreCase) || t[a].S.Contains("TEXT", StringComparison.OrdinalIgnoreCase)); }
            if (fn.Equals("ifnull", StringComparison.OrdinalIgnoreCase) || fn.Equals("coalesce", StringComparison.OrdinalIgnoreCase))
                for (int q = open + 1; q < close && q >= 0; q++)
                    if (t[q].T == TT.Str || (t[q].T == TT.Word && ctx.ColumnType(t[q].S)?.IsText == true) || (t[q].T == TT.Var && ctx.ParamType(t[q].S)?.IsText == true)) return true;
            return false;
        }
        if (k.T == TT.Word) return ctx.ColumnType(k.S)?.IsText == true;
        return false;
    }

    // ---------------- result column types ----------------
    /// <summary>For a SELECT, the T-SQL type each select-list item has when it is an expression SQLite cannot type (null where unknown).</summary>
    public static List<Hint> SelectHints(List<Tok> st, IContext ctx)
    {
        var s = Sig(st);
        int i = s.FindIndex(x => x.Is("SELECT"));
        if (s.Count > 0 && s[0].Is("WITH")) { int d = 0; i = s.FindIndex(x => (d += x.IsOp("(") ? 1 : x.IsOp(")") ? -1 : 0) == 0 && x.Is("SELECT")); }   // the main SELECT after the CTEs
        if (i < 0) return null;
        i++;
        if (i < s.Count && (s[i].Is("DISTINCT") || s[i].Is("ALL"))) i++;
        if (i < s.Count && s[i].Is("TOP")) { i++; if (i < s.Count && s[i].IsOp("(")) { int d = 0; for (; i < s.Count; i++) { if (s[i].IsOp("(")) d++; else if (s[i].IsOp(")") && --d == 0) break; } } i++; }
        var items = new List<List<Tok>>(); var cur = new List<Tok>(); int dep = 0;
        for (; i < s.Count; i++)
        {
            var k = s[i];
            if (k.IsOp("(")) dep++; else if (k.IsOp(")")) { if (dep == 0) break; dep--; }
            if (dep == 0 && (k.Is("FROM") || k.Is("INTO") || k.Is("WHERE") || k.Is("UNION") || k.IsOp(";") || k.Is("ORDER") || k.Is("GROUP"))) break;
            if (dep == 0 && k.IsOp(",")) { items.Add(cur); cur = new List<Tok>(); continue; }
            cur.Add(k);
        }
        items.Add(cur);
        var res = new List<Hint>();
        foreach (var it in items)
        {
            if (it.Count == 1 && it[0].IsOp("*") && items.Count == 1 && i + 2 < s.Count && s[i].Is("FROM") && s[i + 1].IsOp("(") && s[i + 2].Is("SELECT"))
            {
                // SELECT * FROM (SELECT ...) AS x: the inner list's types (Deklarit paging)
                int d = 0, q = i + 1;
                for (; q < s.Count; q++) { if (s[q].IsOp("(")) d++; else if (s[q].IsOp(")") && --d == 0) break; }
                return SelectHints(s.GetRange(i + 2, q - i - 2), ctx);
            }
            if (it.Count == 1 && it[0].IsOp("*") || it.Count >= 3 && it[^1].IsOp("*")) return null;   // '*' expands: positions unknown
            var e = it;
            if (e.Count >= 3 && e[^2].Is("AS")) e = e.GetRange(0, e.Count - 2);
            else if (e.Count >= 2 && (e[^1].T == TT.Word || e[^1].T == TT.Str) && !e[^2].IsOp(".") && (e[^2].T is TT.Word or TT.Num or TT.Var or TT.Str || e[^2].IsOp(")")) && !e[^2].Is("DISTINCT")) e = e.GetRange(0, e.Count - 1);
            else if (e.Count >= 3 && e[1].IsOp("=") && e[0].T == TT.Word) e = e.GetRange(2, e.Count - 2);
            bool plainColumn = e.Count == 1 && e[0].T == TT.Word || e.Count == 3 && e[1].IsOp(".") && e[2].T == TT.Word
                || e.Count == 5 && e[1].IsOp(".") && e[3].IsOp(".") && e[4].T == TT.Word;   // dbo.table.column
            res.Add(new Hint(ExprType(e, ctx), e == it && !plainColumn));
        }
        return res;
    }

    static ColType ExprType(List<Tok> e, IContext ctx)
    {
        if (e.Count == 0) return null;
        var f = e[0];
        if (f.T == TT.Var)
        {
            string u = f.S.ToUpperInvariant();
            if (u == "@@IDENTITY") return ColType.Identity;
            if (u is "@@TRANCOUNT" or "@@ROWCOUNT" or "@@SPID") return ColType.IntT;
            if (u is "@@VERSION" or "@@SERVERNAME") return new ColType(Kind.NVarChar, 128);
            if (e.Count == 1) return ctx.ParamType(f.S);
            return null;
        }
        if (f.T == TT.Num && e.Count == 1) return f.S.Contains('.') ? null : (long.TryParse(f.S, out var l) && l is >= int.MinValue and <= int.MaxValue ? ColType.IntT : ColType.BigIntT);
        if (f.T == TT.Str && e.Count == 1) return new ColType(Kind.NVarChar, Math.Max(1, f.S.Length));
        if (f.T != TT.Word || f.Q) return null;
        string w = f.S.ToUpperInvariant();
        if (e.Count >= 2 && e[1].IsOp("("))
        {
            switch (w)
            {
                case "SCOPE_IDENTITY": case "IDENT_CURRENT": return ColType.Identity;
                case "COUNT": return ColType.IntT;
                case "COUNT_BIG": case "ROW_NUMBER": case "RANK": case "DENSE_RANK": return ColType.BigIntT;
                case "GETDATE": case "GETUTCDATE": case "SYSDATETIME": case "DATEADD": return ColType.DateTimeT;
                case "DATEDIFF": case "DATEPART": case "YEAR": case "MONTH": case "DAY": case "LEN": case "CHARINDEX": return ColType.IntT;
                case "NEWID": return new ColType(Kind.Guid);
                case "CONVERT": case "TRY_CONVERT":
                {
                    var ty = new StringBuilder(); for (int i = 2; i < e.Count && !e[i].IsOp(","); i++) ty.Append(e[i].S);
                    return ColType.Parse(ty.ToString());
                }
                case "CAST":
                {
                    int a = e.FindLastIndex(x => x.Is("AS")); if (a < 0) return null;
                    return ColType.Parse(string.Concat(e.Skip(a + 1).Take(e.Count - a - 2).Select(x => x.S)));
                }
                case "MAX": case "MIN": case "SUM": case "AVG": case "ISNULL": case "COALESCE": case "ABS":
                {
                    // the type of the first argument when it is a column or parameter
                    var arg = new List<Tok>(); int d = 0;
                    for (int i = 2; i < e.Count; i++) { if (e[i].IsOp("(")) d++; if (e[i].IsOp(")")) { if (d == 0) break; d--; } if (d == 0 && e[i].IsOp(",")) break; arg.Add(e[i]); }
                    if (arg.Count >= 1 && arg[0].Is("DISTINCT")) arg.RemoveAt(0);
                    var ct = ExprType(arg, ctx);
                    if (ct == null && arg.Count > 0 && arg.All(x => x.T == TT.Word || x.IsOp("."))) ct = ctx.ColumnType(arg[^1].S);
                    if (ct != null && w == "SUM" && ct.Kind == Kind.Decimal) return new ColType(Kind.Decimal, 0, 38, ct.Scale);
                    if (ct != null && w is "SUM" or "AVG" && ct.Kind is Kind.SmallInt or Kind.TinyInt or Kind.Bit) return ColType.IntT;
                    return ct;
                }
            }
            return null;
        }
        return null;
    }
}
