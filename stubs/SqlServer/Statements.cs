// Stand-in for Microsoft SQL Server: running each kind of T-SQL statement, RPC, transaction request and bulk load on SQLite.
using System.Globalization;
using System.Text;
using SQLitePCL;
using static SqlServer.Translator;

namespace SqlServer;

sealed partial class Session
{
    const int CmdSelect = 0xC1, CmdInsert = 0xC3, CmdDelete = 0xC4, CmdUpdate = 0xC5, CmdMerge = 0x117;

    // ================= requests =================
    void ExecBatch(string text, List<Param> ps, TdsWriter w, bool rpc)
    {
        vars = new Dictionary<string, Param>(StringComparer.OrdinalIgnoreCase);
        if (ps != null) foreach (var p in ps) if (!string.IsNullOrEmpty(p.Name)) vars[p.Name] = p;
        tableVars.Clear();
        bool failed = false, saveNocount = nocount;
        try
        {
            // The first error ends the whole batch and the statements after it do not run, whereas
            // SQL Server goes on with the next statement after many statement-level errors, such
            // as a key violation.
            foreach (var st in Split(Tokenize(text))) ExecStatement(st, w, rpc);
        }
        catch (SqlError e) { w.Message(true, e.Number, e.Class, e.Message); failed = true; }
        catch (Exception e) { w.Message(true, 50000, 16, e.Message); failed = true; Console.Error.WriteLine(e); }
        finally
        {
            foreach (var tv in tableVars) { try { Exec("DROP TABLE IF EXISTS temp." + Quote(tv)); } catch { } tempIdent.Remove(tv); }
            if (tableVars.Count > 0) localVersion++;
            tableVars.Clear();
        }
        if (rpc) { nocount = saveNocount; w.ReturnStatus(0); w.Done(failed ? TdsWriter.DoneError : 0, 0, 0, 0xFE); }   // SET inside sp_executesql ends with it
        else w.Done(failed ? TdsWriter.DoneError : 0, 0, 0);
    }

    void ExecRpc(byte[] data, TdsWriter w)
    {
        var r = new TdsReader(data); r.SkipAllHeaders();
        while (!r.Eof)
        {
            int nl = r.UShort(); int procId = -1; string proc = null;
            if (nl == 0xFFFF) procId = r.UShort(); else proc = r.Ucs2(nl);
            r.UShort();
            var ps = new List<Param>();
            while (!r.Eof)
            {
                byte peek = data[r.Pos];
                if (peek is 0x80 or 0xFF or 0xFE) { r.Pos++; break; }
                var p = new Param { Name = r.BVarChar() };
                // The output flag is stored, but no RETURNVALUE token is ever written back for it
                // here, while SQL Server returns each output parameter's final value to the
                // client.
                p.Output = (r.Byte() & 1) != 0;
                var ti = r.ReadTypeInfo();
                p.Value = r.ReadValue(ti, false); p.Type = TdsReader.TypeOf(ti);
                ps.Add(p);
            }
            string name = proc?.Trim('[', ']').ToLowerInvariant() ?? "";
            // Of the procedures sent by id, only id 10 is run. The other ids that SQL Server
            // serves, such as sp_prepare and sp_execute, fall to the EXEC path below with no name
            // and end in an error.
            if (procId == 10 || name == "sp_executesql")
            {
                string text = Conv.ToText(ps.Count > 0 ? ps[0].Value : "") ?? "";
                ExecBatch(text, ps.Skip(2).ToList(), w, true);
            }
            else if (name == "sp_reset_connection") { Reset(false, w); w.ReturnStatus(0); w.Done(0, 0, 0, 0xFE); }
            else
            {
                // a stored procedure by name: EXEC name @p = @p, ...
                var text = $"EXEC {proc} " + string.Join(", ", ps.Where(p => !string.IsNullOrEmpty(p.Name)).Select(p => p.Name + " = " + p.Name));
                ExecBatch(text, ps, w, true);
            }
        }
    }

    void ExecTm(byte[] data, TdsWriter w)
    {
        var r = new TdsReader(data); r.SkipAllHeaders();
        int type = r.UShort();
        try
        {
            switch (type)
            {
                // The isolation-level byte is read and dropped, so every transaction runs alike,
                // whereas SQL Server applies the level the client asks for.
                case 5: r.Byte(); r.BVarChar(); BeginTran(w); break;
                case 7: { r.BVarChar(); int f = r.Byte(); CommitTran(w); if ((f & 1) != 0) { r.Byte(); r.BVarChar(); BeginTran(w); } break; }
                case 8: { string n = r.BVarChar(); int f = r.Byte(); RollbackTran(w, n); if ((f & 1) != 0) { r.Byte(); r.BVarChar(); BeginTran(w); } break; }
                case 9: { string n = r.BVarChar(); Exec("SAVEPOINT " + Quote(n)); break; }
            }
            // Any other request type is answered with a plain success DONE and does nothing, where
            // SQL Server would act on it.
            w.Done(0, 0, 0);
        }
        catch (SqlError e) { w.Message(true, e.Number, e.Class, e.Message); w.Done(TdsWriter.DoneError, 0, 0); }
    }

    static byte[] Descriptor(long id) => BitConverter.GetBytes(id);

    void BeginTran(TdsWriter w)
    {
        // BEGIN IMMEDIATE takes the SQLite write lock at once, so other connections writing to the
        // same catalog wait or fail until this transaction ends, whereas SQL Server locks only the
        // rows and pages it touches.
        if (tranDepth == 0) { Exec("BEGIN IMMEDIATE"); tranId++; w.EnvChangeBin(8, Descriptor(tranId), null); }
        tranDepth++;
    }
    void CommitTran(TdsWriter w)
    {
        if (tranDepth == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--tranDepth > 0) return;
        Exec("COMMIT"); w.EnvChangeBin(9, null, Descriptor(tranId));
    }
    void RollbackTran(TdsWriter w, string savepoint)
    {
        if (tranDepth == 0) throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        // A name that is not a savepoint, such as the transaction's own name or an unknown one,
        // rolls back the whole transaction here. SQL Server does that only for the outermost
        // transaction's name and raises error 6401 for any other unknown name.
        if (!string.IsNullOrEmpty(savepoint)) { try { Exec("ROLLBACK TO " + Quote(savepoint)); return; } catch (SqlError) { } }
        tranDepth = 0;
        try { Exec("ROLLBACK"); } catch (SqlError) { }
        w.EnvChangeBin(10, null, Descriptor(tranId));
    }

    void ExecBulk(byte[] data, TdsWriter w)
    {
        var r = new TdsReader(data);
        try
        {
            if (r.Byte() != 0x81) throw new SqlError(4804, "The bulk load data has no column metadata.");
            int n = r.UShort();
            var cols = new List<(string Name, TdsReader.TypeInfo Ti)>();
            for (int i = 0; i < n; i++)
            {
                r.UInt(); r.UShort();
                var ti = r.ReadTypeInfo();
                if (ti.LongLen && ti.Type is 0x22 or 0x23 or 0x63) { int parts = r.Byte(); for (int p = 0; p < parts; p++) r.USVarChar(); }
                cols.Add((r.BVarChar(), ti));
            }
            var rows = new List<object[]>();
            while (!r.Eof)
            {
                byte tok = r.Byte();
                if (tok == 0xD1) { var row = new object[n]; for (int i = 0; i < n; i++) row[i] = r.ReadValue(cols[i].Ti, true); rows.Add(row); }
                else break;
            }
            if (bulkTable == null) throw new SqlError(4804, "No INSERT BULK statement precedes the bulk load data.");
            string sql = $"INSERT INTO {Quote(bulkTable)} ({string.Join(", ", cols.Select(c => Quote(c.Name)))}) VALUES ({string.Join(", ", cols.Select((c, i) => "@__b" + i))})";
            Atomic(() => InsertMany(sql, rows), bulkTable.StartsWith('#'));
            w.Done(TdsWriter.DoneCount, 0, rows.Count);
        }
        catch (SqlError e) { w.Message(true, e.Number, e.Class, e.Message); w.Done(TdsWriter.DoneError, 0, 0); }
        catch (Exception e) { w.Message(true, 4864, 16, "Bulk load data conversion error: " + e.Message); w.Done(TdsWriter.DoneError, 0, 0); }
        finally { bulkTable = null; }
    }

    /// <summary>Runs several SQLite statements as one: inside the client's transaction as a savepoint, else as its own write transaction.</summary>
    void Atomic(Action work, bool tempOnly = false)
    {
        bool own = tranDepth == 0 && !tempOnly;   // temp tables live outside the catalog file: no lock on it needed
        Exec(own ? "BEGIN IMMEDIATE" : "SAVEPOINT __atomic");
        try { work(); Exec(own ? "COMMIT" : "RELEASE __atomic"); }
        catch { try { Exec(own ? "ROLLBACK" : "ROLLBACK TO __atomic; RELEASE __atomic"); } catch { } throw; }
    }

    void InsertMany(string sql, List<object[]> rows)
    {
        if (raw.sqlite3_prepare_v2(db, sql, out sqlite3_stmt st, out string _) != raw.SQLITE_OK) { st?.Dispose(); throw Error(); }
        using (st)
            foreach (var row in rows)
            {
                raw.sqlite3_reset(st);
                for (int i = 0; i < row.Length; i++) BindValue(st, i + 1, row[i]);
                if (raw.sqlite3_step(st) != raw.SQLITE_DONE) throw Error();
            }
    }

    // ================= statements =================
    void Done(TdsWriter w, bool rpc, int curCmd, long? count)
    {
        int st = TdsWriter.DoneMore;
        if (count != null && !nocount) st |= TdsWriter.DoneCount;
        w.Done(st, curCmd, count ?? 0, (byte)(rpc ? 0xFF : 0xFD));
        if (count != null) lastRowCount = count.Value;
    }

    void Result(TdsWriter w, bool rpc, ResultSet rs)
    {
        for (int i = 0; i < rs.Cols.Count; i++) rs.Cols[i].NotNull = rs.Cols[i].NotNull && rs.Rows.All(r => TdsWriter.HasValue(rs.Cols[i].Type, r[i]));
        w.ColMetadata(rs.Cols);
        if (browse && rs.Cols.Any(c => c.BaseTable != null)) w.BrowseInfo(rs.Cols);
        foreach (var row in rs.Rows) w.Row(rs.Cols, row);
        Done(w, rpc, CmdSelect, rs.Rows.Count);
    }

    void Info(TdsWriter w, int number, string text) => w.Message(false, number, 0, text);

    void ExecStatement(List<Tok> st, TdsWriter w, bool rpc)
    {
        var s = Sig(st);
        if (s.Count == 0) return;
        string kw = s[0].T == TT.Word && !s[0].Q ? s[0].S.ToUpperInvariant() : "";
        string kw2 = s.Count > 1 && s[1].T == TT.Word ? s[1].S.ToUpperInvariant() : "";
        int dml = kw == "WITH" ? Top(s, x => x.Is("INSERT") || x.Is("UPDATE") || x.Is("DELETE")) : -1;   // WITH cte AS (...) INSERT/UPDATE/DELETE
        if (fmtOnly && kw is "INSERT" or "UPDATE" or "DELETE" or "MERGE" or "TRUNCATE") { Done(w, rpc, 0, null); return; }   // SET FMTONLY ON: metadata only, nothing changes
        switch (kw)
        {
            case "WITH" when dml > 0:
                Plain(st, w, rpc, s[dml].Is("INSERT") ? CmdInsert : s[dml].Is("UPDATE") ? CmdUpdate : CmdDelete, null); return;
            case "SELECT": case "WITH": Select(st, s, w, rpc); return;
            case "INSERT" when kw2 == "BULK":
                bulkTable = s[2].S;
                for (int i = 3; i + 1 < s.Count && s[i].IsOp("."); i += 2) bulkTable = s[i + 1].IsOp(".") ? s[++i + 1].S : s[i + 1].S;   // [db].[dbo].[t], [dbo].[t], tempdb..[#t]
                Done(w, rpc, 0, null); return;
            case "INSERT": case "UPDATE": case "DELETE": Dml(st, s, kw, w, rpc); return;
            case "MERGE": Merge(st, w, rpc); return;
            case "CREATE": Create(st, s, w, rpc); return;
            case "DROP": Drop(s, w, rpc); return;
            case "ALTER": Alter(st, s, w, rpc); return;
            case "TRUNCATE":
            {
                var t = Table(s[^1].S) ?? throw new SqlError(4701, $"Cannot find the object \"{s[^1].S}\" because it does not exist or you do not have permissions.");
                Exec($"DELETE FROM {Quote(t.Name)}");
                if (t.IdentAlias) Reseed(t, t.Seed - 1);
                Done(w, rpc, 0, null); return;
            }
            case "DBCC":
            {
                // Only CHECKIDENT does anything; any other DBCC command reports success without
                // running, unlike SQL Server, which carries the command out.
                if (kw2 == "CHECKIDENT")
                {
                    string name = s.FirstOrDefault(x => x.T == TT.Str || (x.T == TT.Word && x.Q))?.S ?? s[3].S;
                    name = name.Trim('[', ']'); if (name.StartsWith("dbo.", StringComparison.OrdinalIgnoreCase)) name = name[4..];
                    var t = Table(name) ?? throw new SqlError(2501, $"Cannot find a table or object with the name \"{name}\". Check the system catalog.");
                    var num = s.LastOrDefault(x => x.T == TT.Num);
                    bool reseed = s.Any(x => x.Is("RESEED"));
                    var cur = Run($"SELECT max(rowid) FROM {Quote(t.Name)}", null, null).Rows[0][0];
                    // RESEED changes only tables whose identity is the rowid (seed of 1 or more);
                    // for the others it is silently ignored, while SQL Server reseeds any table
                    // with an identity column.
                    if (reseed && t.IdentAlias) Reseed(t, num != null ? long.Parse(num.S, CultureInfo.InvariantCulture) : Conv.ToLong(cur) ?? 0);
                    Info(w, 2559, $"Checking identity information: current identity value '{Conv.ToText(cur) ?? "NULL"}'.");
                    Info(w, 2528, "DBCC execution completed. If DBCC printed error messages, contact your system administrator.");
                }
                Done(w, rpc, 0, null); return;
            }
            case "USE": Use(s[1].S, w); Done(w, rpc, 0, null); return;
            case "SET": SetStmt(st, s, w, rpc); return;
            case "DECLARE": Declare(st, s, w, rpc); return;
            case "EXEC": case "EXECUTE": ExecProc(s, w, rpc); return;
            case "BACKUP": case "RESTORE": BackupRestore(kw, s, w, rpc); return;
            case "BEGIN":
                if (kw2 is "TRAN" or "TRANSACTION") { BeginTran(w); Done(w, rpc, 0, null); return; }
                foreach (var inner in Split(Block(st))) ExecStatement(inner, w, rpc);
                return;
            case "COMMIT": CommitTran(w); Done(w, rpc, 0, null); return;
            case "ROLLBACK":
            {
                string sp = s.Count > 2 && (kw2 is "TRAN" or "TRANSACTION") ? s[2].S : null;
                RollbackTran(w, sp); Done(w, rpc, 0, null); return;
            }
            // Outside BEGIN TRAN, this savepoint opens a SQLite transaction that tranDepth does
            // not count, whereas SQL Server refuses SAVE TRANSACTION when no transaction is
            // active.
            case "SAVE": Exec("SAVEPOINT " + Quote(s[^1].S)); Done(w, rpc, 0, null); return;
            case "IF": If(st, w, rpc); return;
            case "PRINT": Info(w, 0, Conv.ToText(Eval(st.Skip(st.IndexOf(s[0]) + 1).ToList())) ?? ""); return;
            case "GO": return;
        }
        if (s[0].IsOp("(")) { Select(st, s, w, rpc); return; }
        throw new SqlError(102, $"Incorrect syntax near '{s[0].S}'.", 15);
    }

    /// <summary>The statements between BEGIN and its END.</summary>
    static List<Tok> Block(List<Tok> st)
    {
        int b = st.FindIndex(t => t.Is("BEGIN")), e = st.FindLastIndex(t => t.Is("END"));
        return e > b ? st.GetRange(b + 1, e - b - 1) : st.GetRange(b + 1, st.Count - b - 1);
    }

    /// <summary>Rewrites and runs one statement, sending its rows or its row count.</summary>
    void Plain(List<Tok> st, TdsWriter w, bool rpc, int curCmd, List<Hint> hints)
    {
        string sql = Render(Rewrite(st, this));
        RefreshCatalogViews(sql);
        var ch = new List<long>();
        var rs = Run(sql, hints, null, ch);
        if (rs != null) Result(w, rpc, rs);
        else Done(w, rpc, curCmd, curCmd == 0 ? null : ch.Count > 0 ? ch[^1] : 0);
    }

    object Eval(List<Tok> expr)
    {
        string sql = "SELECT " + Render(Rewrite(expr, this));
        RefreshCatalogViews(sql);
        var rs = Run(sql, null, null);
        return rs?.Rows.Count > 0 ? rs.Rows[0][0] : null;
    }

    void Select(List<Tok> st, List<Tok> s, TdsWriter w, bool rpc)
    {
        // SELECT @x = expr, ... FROM ... : assignment to variables
        if (s.Count > 2 && s[1].T == TT.Var && s[2].IsOp("=") && !s[1].S.StartsWith("@@"))
        {
            var targets = new List<string>(); var toks = new List<Tok>(); int d = 0; bool expectVar = true;
            int start = st.IndexOf(s[0]);
            for (int i = start; i < st.Count; i++)
            {
                var k = st[i];
                if (k.IsOp("(")) d++; else if (k.IsOp(")")) d--;
                if (d == 0 && expectVar && k.T == TT.Var) { int j = NextSig(st, i); if (j > 0 && st[j].IsOp("=")) { targets.Add(k.S); i = j; expectVar = false; continue; } }
                if (d == 0 && k.IsOp(",")) expectVar = true;
                if (d == 0 && k.Is("FROM")) expectVar = false;
                if (k.T != TT.Ws && !k.IsOp(",")) expectVar = expectVar && k.IsOp(",");
                toks.Add(k);
            }
            var rs = Run(Render(Rewrite(toks, this)), null, null);
            if (rs != null && rs.Rows.Count > 0)
                for (int i = 0; i < targets.Count && i < rs.Cols.Count; i++)
                    SetVar(targets[i], rs.Rows[^1][i], rs.Cols[i].Type);
            Done(w, rpc, 0, null);
            return;
        }
        Plain(st, w, rpc, CmdSelect, SelectHints(st, this));
    }

    void SetVar(string name, object v, ColType t)
    {
        if (vars.TryGetValue(name, out var p)) p.Value = v;
        else vars[name] = new Param { Name = name, Value = v, Type = t };
    }

    /// <summary>The catalog views a statement names (sysdatabases, sys.objects, INFORMATION_SCHEMA...), filled as temp tables before it runs.</summary>
    void RefreshCatalogViews(string sql)
    {
        if (!sql.Contains("\"__sys") && !sql.Contains("\"__is_")) return;
        var saveFmt = fmtOnly; fmtOnly = false;
        try
        {
            if (sql.Contains("\"__sysdatabases\""))
            {
                Exec("CREATE TEMP TABLE IF NOT EXISTS \"__sysdatabases\" (name NVARCHAR(128) COLLATE NOCASE, dbid SMALLINT, sid VARBINARY(85), mode SMALLINT, status INT, status2 INT, crdate DATETIME, reserved DATETIME, category INT, cmptlevel TINYINT, filename NVARCHAR(260) COLLATE NOCASE, version SMALLINT, database_id INT); DELETE FROM \"__sysdatabases\"");
                int id = 1;
                foreach (var c in srv.Catalogs())
                {
                    var path = srv.CatalogPath(c);
                    Run("INSERT INTO \"__sysdatabases\" VALUES (@n, @i, NULL, 0, 0, 0, @d, @d, 0, 110, @f, 706, @i)", null,
                        new Dictionary<string, object> { ["@n"] = c, ["@i"] = (long)id++, ["@d"] = Conv.DateText(File.GetCreationTime(path)), ["@f"] = path });
                }
            }
            const string objs = "(SELECT rowid AS id, name, type FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE '\\_\\_%' ESCAPE '\\' AND name NOT LIKE 'sqlite%' UNION ALL SELECT rowid + 1000000, name, type FROM temp.sqlite_master WHERE type = 'table' AND name NOT LIKE '\\_\\_%' ESCAPE '\\')";
            if (sql.Contains("\"__sys_objects\"") || sql.Contains("\"__sys_tables\"") || sql.Contains("\"__sysobjects\""))
                Exec("DROP TABLE IF EXISTS temp.\"__sys_objects\"; DROP TABLE IF EXISTS temp.\"__sys_tables\"; DROP TABLE IF EXISTS temp.\"__sysobjects\";" +
                     $"CREATE TEMP TABLE \"__sys_objects\" AS SELECT CAST(name AS NVARCHAR(128)) AS name, CAST(id AS INT) AS object_id, CAST(CASE type WHEN 'view' THEN 'V' ELSE 'U' END AS NCHAR(2)) AS type, CAST(CASE type WHEN 'view' THEN 'VIEW' ELSE 'USER_TABLE' END AS NVARCHAR(60)) AS type_desc, CAST(1 AS INT) AS schema_id FROM {objs};" +
                     $"CREATE TEMP TABLE \"__sys_tables\" AS SELECT * FROM \"__sys_objects\" WHERE type = 'U';" +
                     $"CREATE TEMP TABLE \"__sysobjects\" AS SELECT name, object_id AS id, CAST(trim(type) AS NCHAR(2)) AS xtype, CAST(trim(type) AS NCHAR(2)) AS type, CAST(1 AS SMALLINT) AS uid FROM \"__sys_objects\";");
            if (sql.Contains("\"__is_tables\""))
                Exec($"DROP TABLE IF EXISTS temp.\"__is_tables\"; CREATE TEMP TABLE \"__is_tables\" AS SELECT CAST({Lit(catalog)} AS NVARCHAR(128)) AS TABLE_CATALOG, CAST('dbo' AS NVARCHAR(128)) AS TABLE_SCHEMA, CAST(name AS NVARCHAR(128)) AS TABLE_NAME, CAST(CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END AS VARCHAR(10)) AS TABLE_TYPE FROM {objs}");
            if (sql.Contains("\"__is_columns\"") || sql.Contains("\"__sys_columns\""))
            {
                Exec("DROP TABLE IF EXISTS temp.\"__is_columns\"; CREATE TEMP TABLE \"__is_columns\" (TABLE_CATALOG NVARCHAR(128), TABLE_SCHEMA NVARCHAR(128), TABLE_NAME NVARCHAR(128) COLLATE NOCASE, COLUMN_NAME NVARCHAR(128) COLLATE NOCASE, ORDINAL_POSITION INT, IS_NULLABLE VARCHAR(3), DATA_TYPE NVARCHAR(128), CHARACTER_MAXIMUM_LENGTH INT, object_id INT, column_id INT);" +
                     "DROP TABLE IF EXISTS temp.\"__sys_columns\";");
                EnsureSchema();
                var ids = Run($"SELECT name, id FROM {objs}", null, null)?.Rows.ToDictionary(r => (string)r[0], r => r[1], StringComparer.OrdinalIgnoreCase) ?? new();
                foreach (var t in tables.Values.Where(x => !x.Name.StartsWith('@')))
                    for (int i = 0; i < t.Cols.Count; i++)
                    {
                        var c = t.Cols[i]; var ct = c.Name.Equals(t.IdentCol, StringComparison.OrdinalIgnoreCase) ? t.IdentType : c.Type;
                        string dt = (c.Decl ?? "").Split('(')[0].ToLowerInvariant(); if (dt == "integer") dt = ct?.Kind == Kind.Int ? "int" : "bigint";
                        // IS_NULLABLE is 'YES' for every column, NOT NULL ones included, while SQL
                        // Server reports 'NO' for them.
                        Run("INSERT INTO \"__is_columns\" VALUES (@c, 'dbo', @t, @n, @o, 'YES', @d, @l, @id, @o)", null, new() { ["@c"] = catalog, ["@t"] = t.Name, ["@n"] = c.Name, ["@o"] = (long)(i + 1), ["@d"] = dt, ["@l"] = ct?.IsText == true ? (long)ct.Length : null, ["@id"] = ids.TryGetValue(t.Name, out var x) ? x : null });
                    }
                Exec("CREATE TEMP TABLE \"__sys_columns\" AS SELECT object_id, COLUMN_NAME AS name, column_id FROM \"__is_columns\"");
            }
        }
        finally { fmtOnly = saveFmt; }
    }

    // ---------- INSERT / UPDATE / DELETE ----------
    static int Top(List<Tok> t, Func<Tok, bool> p, int from = 0)
    {
        int d = 0;
        for (int i = 0; i < t.Count; i++)
        {
            if (t[i].IsOp("(")) d++; else if (t[i].IsOp(")")) d--;
            else if (d == 0 && i >= from && p(t[i])) return i;
        }
        return -1;
    }

    static string Range(List<Tok> t, int a, int b) => a >= b || a < 0 ? "" : Render(t.GetRange(a, b - a));

    void Dml(List<Tok> st, List<Tok> s, string kw, TdsWriter w, bool rpc)
    {
        int cmd = kw == "INSERT" ? CmdInsert : kw == "UPDATE" ? CmdUpdate : CmdDelete;
        var t = Rewrite(st, this);
        // T-SQL lets INTO (INSERT) and FROM (DELETE) be left out; SQLite does not
        if (kw == "INSERT" && !s[1].Is("INTO")) t.InsertRange(t.IndexOf(s[0]) + 1, new[] { new Tok(TT.Ws, " "), new Tok(TT.Word, "INTO") });
        if (kw == "DELETE" && !s[1].Is("FROM") && !(s.Count > 2 && s[2].Is("FROM"))) { t.InsertRange(t.IndexOf(s[0]) + 1, new[] { new Tok(TT.Ws, " "), new Tok(TT.Word, "FROM") }); s = Sig(t); }
        if (Top(t, x => x.Is("OUTPUT")) >= 0) { OutputDml(t, kw, w, rpc); return; }
        string sql = null;
        if (kw == "UPDATE")
        {
            int iSet = Top(t, x => x.Is("SET")), iFrom = Top(t, x => x.Is("FROM"), iSet + 1);
            if (iSet > 0 && iFrom > 0)
            {
                int iWhere = Top(t, x => x.Is("WHERE"), iFrom + 1);
                string tgt = t[NextSig(t, Top(t, x => x.Is("UPDATE")))].S;
                var from = t.GetRange(iFrom + 1, (iWhere > 0 ? iWhere : t.Count) - iFrom - 1);
                string where = iWhere > 0 ? Range(t, iWhere + 1, t.Count) : null;
                var (real, alias) = ResolveAlias(from, tgt);
                string fromS = Render(from);
                var sets = new List<string>();
                foreach (var a in SplitTop(t.GetRange(iSet + 1, iFrom - iSet - 1)))
                {
                    int eq = Top(a, x => x.IsOp("="));
                    string col = Render(a[PrevSig(a, eq)]);
                    sets.Add($"{col} = (SELECT {Range(a, eq + 1, a.Count)} FROM {fromS} WHERE {Quote(alias)}.rowid = \"__u\".rowid{(where != null ? $" AND ({where})" : "")} LIMIT 1)");
                }
                sql = $"UPDATE {Quote(real)} AS \"__u\" SET {string.Join(", ", sets)} WHERE rowid IN (SELECT {Quote(alias)}.rowid FROM {fromS}{(where != null ? " WHERE " + where : "")})";
            }
        }
        else if (kw == "DELETE")
        {
            int k = 1; if (s.Count > 2 && s[1].Is("FROM")) k = 2;
            if (s.Count > k + 1 && s[k + 1].Is("FROM"))
            {
                int iDel = Top(t, x => x.Is("DELETE"));
                int iFrom = Top(t, x => x.Is("FROM"), NextSig(t, NextSig(t, iDel)));
                if (s[1].Is("FROM")) iFrom = Top(t, x => x.Is("FROM"), Top(t, x => x.Is("FROM")) + 1);
                string tgt = s[k].S;
                int iWhere = Top(t, x => x.Is("WHERE"), iFrom + 1);
                var from = t.GetRange(iFrom + 1, (iWhere > 0 ? iWhere : t.Count) - iFrom - 1);
                var (real, alias) = ResolveAlias(from, tgt);
                sql = $"DELETE FROM {Quote(real)} WHERE rowid IN (SELECT {Quote(alias)}.rowid FROM {Range(t, iFrom + 1, t.Count)})";
            }
        }
        sql ??= Render(t);
        RefreshCatalogViews(sql);
        var ch = new List<long>();
        Run(sql, null, null, ch);
        long count = ch.Count > 0 ? ch[^1] : 0;
        if (kw == "INSERT" && count > 0) NoteIdentity(InsertTarget(s));
        Done(w, rpc, cmd, count);
    }

    static string InsertTarget(List<Tok> s)
    {
        int i = 1; if (s.Count > i && s[i].Is("INTO")) i++;
        while (i + 2 < s.Count && s[i + 1].IsOp(".")) i += 2;
        return i < s.Count ? s[i].S : null;
    }

    void NoteIdentity(string table, long? rowid = null)
    {
        var t = Table(table);
        if (t?.IdentCol == null) return;
        long id = rowid ?? raw.sqlite3_last_insert_rowid(db);
        lastIdentity = t.IdentAlias ? id : Run($"SELECT {Quote(t.IdentCol)} FROM {Quote(t.Name)} WHERE rowid = {id}", null, null)?.Rows.FirstOrDefault()?[0];
    }

    /// <summary>The table a FROM clause names under the alias (or name) the statement's target uses.</summary>
    static (string Real, string Alias) ResolveAlias(List<Tok> from, string tgt)
    {
        var s = Sig(from);
        for (int i = 0; i < s.Count; i++)
        {
            if (s[i].T != TT.Word || (i > 0 && s[i - 1].IsOp("."))) continue;
            if (i > 0 && !(s[i - 1].Is("JOIN") || s[i - 1].IsOp(",") || i == 0)) continue;
            string table = s[i].S, alias = table;
            int j = i + 1;
            if (j < s.Count && s[j].Is("AS")) j++;
            if (j < s.Count && s[j].T == TT.Word && !IsClauseWord(s[j])) alias = s[j].S;
            if (alias.Equals(tgt, StringComparison.OrdinalIgnoreCase) || table.Equals(tgt, StringComparison.OrdinalIgnoreCase)) return (table, alias);
        }
        if (s.Count > 0 && s[0].T == TT.Word) { string table = s[0].S; if (table.Equals(tgt, StringComparison.OrdinalIgnoreCase)) return (table, table); }
        return (tgt, tgt);
    }

    static bool IsClauseWord(Tok t) => t.Is("INNER") || t.Is("LEFT") || t.Is("RIGHT") || t.Is("JOIN") || t.Is("ON") || t.Is("WHERE") || t.Is("CROSS") || t.Is("OUTER") || t.Is("FULL") || t.Is("GROUP") || t.Is("ORDER");

    static List<List<Tok>> SplitTop(List<Tok> t)
    {
        var r = new List<List<Tok>>(); var cur = new List<Tok>(); int d = 0;
        foreach (var k in t)
        {
            if (k.IsOp("(")) d++; else if (k.IsOp(")")) d--;
            if (d == 0 && k.IsOp(",")) { r.Add(cur); cur = new List<Tok>(); continue; }
            cur.Add(k);
        }
        if (Sig(cur).Count > 0) r.Add(cur);
        return r;
    }

    /// <summary>INSERT/UPDATE/DELETE with OUTPUT [INTO]: run with RETURNING rowid, then read the changed rows.</summary>
    void OutputDml(List<Tok> t, string kw, TdsWriter w, bool rpc)
    {
        int iOut = Top(t, x => x.Is("OUTPUT"));
        int end = kw == "INSERT" ? Top(t, x => x.Is("VALUES") || x.Is("SELECT") || x.Is("DEFAULT"), iOut + 1) : Top(t, x => x.Is("WHERE") || x.Is("FROM"), iOut + 1);
        if (end < 0) end = t.Count;
        int iInto = Top(t, x => x.Is("INTO"), iOut + 1); if (iInto > end) iInto = -1;
        var items = t.GetRange(iOut + 1, (iInto > 0 ? iInto : end) - iOut - 1);
        string into = iInto > 0 ? Range(t, iInto + 1, end) : null;
        var rest = t.Take(iOut).Concat(t.Skip(end)).ToList();
        var s = Sig(rest);
        string table = kw == "INSERT" ? InsertTarget(s) : kw == "UPDATE" ? s[1].S : s[s[1].Is("FROM") ? 2 : 1].S;
        string body = Render(rest).TrimEnd(';', ' ');
        ResultSet outRs;
        if (kw == "DELETE")
        {
            outRs = Run(body + " RETURNING " + OutputItems(items, "", "", null), null, null) ?? new ResultSet();
        }
        else
        {
            var ids = Run(body + " RETURNING rowid", null, null)?.Rows.Select(r => (long)r[0]).ToList() ?? new List<long>();
            if (kw == "INSERT" && ids.Count > 0) NoteIdentity(table, ids[^1]);
            outRs = new ResultSet();
            // For UPDATE, DELETED.col is read from the row after the change, so it shows the new
            // value, whereas SQL Server gives the value from before the update.
            string sel = $"SELECT {OutputItems(items, Quote(table) + ".", Quote(table) + ".", null)} FROM {Quote(table)} WHERE rowid = @__r";
            foreach (var id in ids)
            {
                var rs = Run(sel, null, new() { ["@__r"] = id });
                outRs.Cols = rs.Cols; outRs.Rows.AddRange(rs.Rows);
            }
            if (outRs.Cols.Count == 0) outRs = Run(sel, null, new() { ["@__r"] = -1L });
        }
        int cmd = kw == "INSERT" ? CmdInsert : kw == "UPDATE" ? CmdUpdate : CmdDelete;
        if (into != null) { InsertInto(into, outRs); Done(w, rpc, cmd, outRs.Rows.Count); }
        else Result(w, rpc, outRs);
    }

    void InsertInto(string into, ResultSet rs)
    {
        if (rs.Rows.Count == 0) return;
        string sql = $"INSERT INTO {into} VALUES ({string.Join(", ", rs.Cols.Select((c, i) => "@__o" + i))})";
        InsertMany(sql, rs.Rows);
    }

    /// <summary>OUTPUT items with INSERTED./DELETED. replaced ("NULL" where the row does not exist) and $action as a literal.</summary>
    static string OutputItems(List<Tok> items, string inserted, string deleted, string action)
    {
        var r = new List<Tok>();
        for (int i = 0; i < items.Count; i++)
        {
            var k = items[i];
            if ((k.Is("INSERTED") || k.Is("DELETED")) && NextSig(items, i) is int j && j > 0 && items[j].IsOp("."))
            {
                string rep = k.Is("INSERTED") ? inserted : deleted;
                int c = NextSig(items, j);
                if (rep == null) { r.Add(new Tok(TT.Word, "NULL")); i = c; }
                else { r.Add(new Tok(TT.Word, rep + Render(items[c]))); i = c; }
                continue;
            }
            if (k.T == TT.Word && k.S.Equals("$action", StringComparison.OrdinalIgnoreCase)) { r.Add(new Tok(TT.Str, action ?? "")); continue; }
            r.Add(k);
        }
        return Render(r);
    }

    // ---------- MERGE ----------
    void Merge(List<Tok> st, TdsWriter w, bool rpc)
    {
        var t = Rewrite(st, this);
        var s = Sig(t);
        int i = 1; if (s[i].Is("INTO")) i++;
        string target = s[i].S; i++;
        if (s[i].Is("AS")) i++;
        string dAlias = target; if (!s[i].Is("USING")) { dAlias = s[i].S; i++; }
        i++; // USING
        string srcText, sAlias; bool made = false;
        if (s[i].IsOp("("))
        {
            int close = i, d = 0; for (; close < s.Count; close++) { if (s[close].IsOp("(")) d++; else if (s[close].IsOp(")") && --d == 0) break; }
            Exec($"DROP TABLE IF EXISTS temp.\"__msrc\"; CREATE TEMP TABLE \"__msrc\" AS {Render(s.GetRange(i + 1, close - i - 1))}");
            srcText = "\"__msrc\""; made = true; i = close + 1; sAlias = "__msrc";
        }
        else { srcText = Render(s[i]); sAlias = s[i].S; i++; }
        if (s[i].Is("AS")) i++;
        if (!s[i].Is("ON")) { sAlias = s[i].S; i++; }
        string T = Quote(target), D = Quote(dAlias), S = srcText, SA = Quote(sAlias);
        int onAt = t.IndexOf(s[i]);
        int firstWhen = Top(t, x => x.Is("WHEN"), onAt);
        string cond = Range(t, onAt + 1, firstWhen);
        int iOut = Top(t, x => x.Is("OUTPUT"), firstWhen);
        int clausesEnd = iOut > 0 ? iOut : t.Count;
        var whens = new List<int>();
        for (int k = firstWhen; k >= 0 && k < clausesEnd; k = Top(t, x => x.Is("WHEN"), k + 1)) whens.Add(k);
        string updSet = null, updCond = null, insCols = null, insVals = null, insCond = null, delSrcCond = null, delMatchCond = null;
        bool hasUpd = false, hasIns = false, hasDelSrc = false, hasDelMatch = false;
        for (int q = 0; q < whens.Count; q++)
        {
            int a = whens[q], b = q + 1 < whens.Count ? whens[q + 1] : clausesEnd;
            var c = t.GetRange(a + 1, b - a - 1);
            int then = Top(c, x => x.Is("THEN"));
            var head = Sig(c.GetRange(0, then));
            int and = head.FindIndex(x => x.Is("AND"));
            string extra = null;
            if (and >= 0) { int ai = c.IndexOf(head[and]); extra = Range(c, ai + 1, then); }
            var action = c.GetRange(then + 1, c.Count - then - 1);
            var act = Sig(action);
            bool not = head[0].Is("NOT"), bySource = head.Any(x => x.Is("SOURCE"));
            if (!not)
            {
                if (act[0].Is("DELETE")) { hasDelMatch = true; delMatchCond = extra; }
                else { hasUpd = true; updCond = extra; updSet = Range(action, action.IndexOf(act[1]) + 1, action.Count); }
            }
            else if (bySource) { hasDelSrc = true; delSrcCond = extra; }
            else
            {
                hasIns = true; insCond = extra;
                int lp = action.FindIndex(x => x.IsOp("(")); int iv = Top(action, x => x.Is("VALUES"));
                if (lp >= 0 && lp < iv) insCols = "(" + Range(action, lp + 1, Match(action, lp)) + ")";
                int vp = action.FindIndex(iv, x => x.IsOp("("));
                insVals = Range(action, vp + 1, Match(action, vp));
            }
        }
        List<Tok> outItems = null; string outInto = null;
        if (iOut > 0)
        {
            int iInto = Top(t, x => x.Is("INTO"), iOut + 1);
            int outEnd = t.Count; int semi = Top(t, x => x.IsOp(";"), iOut + 1); if (semi > 0) outEnd = semi;
            outItems = t.GetRange(iOut + 1, (iInto > 0 ? iInto : outEnd) - iOut - 1);
            if (iInto > 0) outInto = Range(t, iInto + 1, outEnd);
        }
        string W(string c) => c != null ? $" AND ({c})" : "";
        List<(long D, long S)> Pairs(string sql) => Run(sql, null, null)?.Rows.Select(r => (Conv.ToLong(r[0]) ?? 0, Conv.ToLong(r[1]) ?? 0)).ToList() ?? new();
        List<(long D, long S)> upd = new();
        List<(long D, long S)> delM = new();
        List<(long D, long S)> ins = new();
        List<(long D, long S)> delS = new();
        var outRs = new ResultSet();
        void Out(string action, long d, long sr, bool gone)
        {
            if (outItems == null) return;
            // An UPDATE row's DELETED.col also reads the target row after it is changed, so it
            // gives the new value, not the old one that SQL Server outputs.
            string sel = $"SELECT {OutputItems(outItems, gone ? null : D + ".", D + ".", action)} FROM (SELECT 1) AS \"__one\" LEFT JOIN {T} AS {D} ON {D}.rowid = @__d LEFT JOIN {S} AS {SA} ON {SA}.rowid = @__s";
            var rs = Run(sel, null, new() { ["@__d"] = d, ["@__s"] = sr });
            outRs.Cols = rs.Cols; outRs.Rows.AddRange(rs.Rows);
        }
        try
        {
          Atomic(() =>
          {
            // A target row joined by several source rows yields one pair per match and is updated
            // once for each pair, where SQL Server stops the MERGE with error 8672.
            upd = hasUpd ? Pairs($"SELECT {D}.rowid, {SA}.rowid FROM {T} AS {D} INNER JOIN {S} AS {SA} ON ({cond}) WHERE 1{W(updCond)}") : new();
            delM = hasDelMatch ? Pairs($"SELECT {D}.rowid, {SA}.rowid FROM {T} AS {D} INNER JOIN {S} AS {SA} ON ({cond}) WHERE 1{W(delMatchCond)}") : new();
            ins = hasIns ? Pairs($"SELECT 0, {SA}.rowid FROM {S} AS {SA} WHERE NOT EXISTS (SELECT 1 FROM {T} AS {D} WHERE ({cond})){W(insCond)}") : new();
            delS = hasDelSrc ? Pairs($"SELECT {D}.rowid, 0 FROM {T} AS {D} WHERE NOT EXISTS (SELECT 1 FROM {S} AS {SA} WHERE ({cond})){W(delSrcCond)}") : new();
            foreach (var (d, _) in delS.Concat(delM)) { Out("DELETE", d, 0, true); Run($"DELETE FROM {T} WHERE rowid = @__d", null, new() { ["@__d"] = d }); }
            if (upd.Count > 0)
            {
                var sets = SplitTop(Tokenize(updSet)).Select(a =>
                {
                    int eq = Top(a, x => x.IsOp("="));
                    return Render(a[PrevSig(a, eq)]) + " = " + Range(a, eq + 1, a.Count);
                });
                string sql = $"UPDATE {T} AS \"__u\" SET {string.Join(", ", sets)} FROM {T} AS {D}, {S} AS {SA} WHERE {D}.rowid = @__d AND {SA}.rowid = @__s AND \"__u\".rowid = @__d";
                foreach (var (d, sr) in upd) { Run(sql, null, new() { ["@__d"] = d, ["@__s"] = sr }); Out("UPDATE", d, sr, false); }
            }
            if (ins.Count > 0)
            {
                string sql = $"INSERT INTO {T} {insCols} SELECT {insVals} FROM {S} AS {SA} WHERE {SA}.rowid = @__s";
                foreach (var (_, sr) in ins)
                {
                    Run(sql, null, new() { ["@__s"] = sr });
                    long id = raw.sqlite3_last_insert_rowid(db);
                    NoteIdentity(target, id);
                    Out("INSERT", id, sr, false);
                }
            }
          });
        }
        finally { if (made) Exec("DROP TABLE IF EXISTS temp.\"__msrc\""); }
        long count = upd.Count + ins.Count + delS.Count + delM.Count;
        if (outItems != null && outInto == null) { if (outRs.Cols.Count == 0) Out("", -1, -1, true); if (count == 0) outRs.Rows.Clear(); Result(w, rpc, outRs); }
        else { if (outInto != null) InsertInto(outInto, outRs); Done(w, rpc, CmdMerge, count); }
    }

    // ---------- DDL ----------
    void Create(List<Tok> st, List<Tok> s, TdsWriter w, bool rpc)
    {
        string k = s[1].S.ToUpperInvariant();
        if (k == "TABLE") { CreateTable(s, 2, null); Done(w, rpc, 0, null); return; }
        if (k == "DATABASE")
        {
            srv.CreateCatalog(s[2].S);
            Done(w, rpc, 0, null); return;
        }
        if (k is "INDEX" or "UNIQUE" or "CLUSTERED" or "NONCLUSTERED")
        {
            var t = Rewrite(st, this).Where(x => !(x.Is("CLUSTERED") || x.Is("NONCLUSTERED"))).ToList();
            int on = Top(t, x => x.Is("ON")); int close = t.FindIndex(on, x => x.IsOp("(")); close = Match(t, close);
            string sql = Render(t.Take(close + 1));
            sql = System.Text.RegularExpressions.Regex.Replace(sql, @"^CREATE\s+(UNIQUE\s+)?INDEX\s+", m => m.Value + "IF NOT EXISTS ", System.Text.RegularExpressions.RegexOptions.IgnoreCase);
            Exec(sql); SchemaChanged(false); Done(w, rpc, 0, null); return;
        }
        if (k == "VIEW") { Exec(Render(Rewrite(st, this))); SchemaChanged(false); Done(w, rpc, 0, null); return; }
        throw new SqlError(50000, $"CREATE {k} is not supported by the SQL Server stand-in.");
    }

    /// <summary>CREATE TABLE / DECLARE @t TABLE in T-SQL types -> SQLite table keeping the declared types, plus identity and rowversion upkeep.</summary>
    void CreateTable(List<Tok> s, int at, string forcedName)
    {
        string name = forcedName ?? s[at].S;
        if (forcedName == null && at + 2 < s.Count && s[at + 1].IsOp(".")) { at += 2; name = s[at].S; }
        bool temp = name.StartsWith('#') || name.StartsWith('@');
        int lp = s.FindIndex(at, x => x.IsOp("("));
        int rp = Match(s, lp);
        var defs = SplitTop(s.GetRange(lp + 1, rp - lp - 1));
        var cols = new List<string>(); var cons = new List<string>();
        string identCol = null, identDecl = null; long seed = 1; List<string> pk = null; var rowversions = new List<string>();
        var colDefs = new List<(string Name, string Decl, List<string> Attrs, bool Pk)>();
        foreach (var def in defs)
        {
            var d = Sig(def); if (d.Count == 0) continue;
            int i = 0;
            if (d[0].Is("CONSTRAINT")) i = 2;
            if (d[i].Is("PRIMARY")) { pk = ColList(d, i); continue; }
            if (d[i].Is("UNIQUE")) { cons.Add("UNIQUE (" + string.Join(", ", ColList(d, i).Select(Quote)) + ")"); continue; }
            // FOREIGN KEY, CHECK and inline INDEX definitions are dropped, as are column
            // REFERENCES and CHECK clauses below, so nothing enforces them here, while SQL Server
            // does.
            if (d[i].Is("FOREIGN") || d[i].Is("CHECK") || d[i].Is("INDEX")) continue;
            string col = d[0].S; var type = new StringBuilder(); int j = 1;
            if (j < d.Count && d[j].T == TT.Word && !d[j].Q || j < d.Count && d[j].Q) { type.Append(d[j].S.ToUpperInvariant()); j++; }
            if (j < d.Count && d[j].IsOp("(")) { int e = Match(d, j); type.Append('(').Append(string.Concat(d.GetRange(j + 1, e - j - 1).Select(x => x.S.ToUpperInvariant()))).Append(')'); j = e + 1; }
            string decl = type.ToString().Replace("(MAX)", "(-1)");   // SQLite type names take numbers only
            if (decl == "") decl = col.Equals("TIMESTAMP", StringComparison.OrdinalIgnoreCase) ? "ROWVERSION" : "NVARCHAR(-1)";
            if (decl == "TIMESTAMP") decl = "ROWVERSION";
            var attrs = new List<string>(); bool colPk = false, nocase = ColType.Parse(decl) is { } ct && (ct.IsText || ct.Kind == Kind.Guid);
            for (; j < d.Count; j++)
            {
                var k = d[j];
                if (k.Is("IDENTITY"))
                {
                    identCol = col; identDecl = decl;
                    // Only the seed is read; an increment other than 1 is ignored and values
                    // always step by one, where SQL Server steps by the declared increment.
                    if (j + 1 < d.Count && d[j + 1].IsOp("(")) { int e = Match(d, j + 1); var nums = d.GetRange(j + 2, e - j - 2).Where(x => x.T == TT.Num || x.IsOp("-")).ToList(); if (nums.Count > 0) seed = long.Parse((nums[0].IsOp("-") ? "-" + nums[1].S : nums[0].S), CultureInfo.InvariantCulture); j = e; }
                }
                else if (k.Is("NOT") && j + 1 < d.Count && d[j + 1].Is("NULL")) { attrs.Add("NOT NULL"); j++; }
                else if (k.Is("NULL")) { }
                else if (k.Is("CONSTRAINT")) j++;
                else if (k.Is("DEFAULT"))
                {
                    var ex = new List<Tok>(); j++;
                    if (d[j].IsOp("(")) { int e = Match(d, j); ex = d.GetRange(j, e - j + 1); j = e; }
                    else if (d[j].IsOp("-") || d[j].IsOp("+")) { ex = d.GetRange(j, 2); j++; }
                    else if (j + 1 < d.Count && d[j + 1].IsOp("(")) { int e = Match(d, j + 1); ex = d.GetRange(j, e - j + 1); j = e; }
                    else ex.Add(d[j]);
                    attrs.Add("DEFAULT (" + Render(Rewrite(Spaced(ex), this)) + ")");
                }
                else if (k.Is("PRIMARY")) { colPk = true; j++; }
                else if (k.Is("UNIQUE")) attrs.Add("UNIQUE");
                else if (k.Is("COLLATE")) { if (d[j + 1].S.Contains("_CS", StringComparison.OrdinalIgnoreCase) || d[j + 1].S.Contains("_BIN", StringComparison.OrdinalIgnoreCase)) nocase = false; j++; }
                else if (k.Is("REFERENCES")) { j++; if (j + 1 < d.Count && d[j + 1].IsOp("(")) j = Match(d, j + 1); }
                else if (k.Is("CHECK")) { if (j + 1 < d.Count && d[j + 1].IsOp("(")) j = Match(d, j + 1); }
                else if (k.Is("ON")) { j++; while (j + 1 < d.Count && (d[j + 1].Is("NO") || d[j + 1].Is("ACTION") || d[j + 1].Is("CASCADE") || d[j + 1].Is("SET") || d[j + 1].Is("NULL") || d[j + 1].Is("DEFAULT"))) j++; }
            }
            // SQLite's NOCASE folds only ASCII letters, so other letters compare case-sensitively
            // here, unlike SQL Server's case-insensitive collations.
            if (nocase) attrs.Insert(0, "COLLATE NOCASE");
            if (decl == "ROWVERSION") { rowversions.Add(col); attrs.Remove("NOT NULL"); }   // filled by the triggers after the row is written
            colDefs.Add((col, decl, attrs, colPk));
        }
        bool alias = identCol != null && seed >= 1;
        if (pk == null) { var p = colDefs.FirstOrDefault(c => c.Pk); if (p.Name != null) pk = new List<string> { p.Name }; }
        foreach (var c in colDefs)
        {
            if (alias && c.Name == identCol) { cols.Add($"{Quote(c.Name)} INTEGER PRIMARY KEY AUTOINCREMENT"); continue; }
            cols.Add($"{Quote(c.Name)} {c.Decl} {string.Join(" ", c.Attrs)}".TrimEnd());
        }
        if (pk != null && !(alias && pk.Count == 1 && pk[0].Equals(identCol, StringComparison.OrdinalIgnoreCase)))
            cons.Add((alias ? "UNIQUE (" : "PRIMARY KEY (") + string.Join(", ", pk.Select(Quote)) + ")");
        string tq = Quote(name);
        var sql = new StringBuilder($"CREATE {(temp ? "TEMP " : "")}TABLE {tq} ({string.Join(", ", cols.Concat(cons))});");
        string trig = temp ? "TEMP TRIGGER" : "TRIGGER";
        if (identCol != null && !alias)
            sql.Append($"CREATE {trig} {Quote(name + "__ident")} AFTER INSERT ON {tq} WHEN NEW.{Quote(identCol)} IS NULL BEGIN UPDATE {tq} SET {Quote(identCol)} = NEW.rowid + ({seed - 1}) WHERE rowid = NEW.rowid; END;");
        foreach (var dc in colDefs.Where(c => ColType.Parse(c.Decl)?.Kind == Kind.DateTime))
        {
            // datetimes written as literals are brought to the one text form parameters use, so they compare as text
            string cq = Quote(dc.Name);
            string body = $"WHEN length(NEW.{cq}) <> 23 AND strftime('%Y-%m-%d %H:%M:%f', NEW.{cq}) IS NOT NULL BEGIN UPDATE {tq} SET {cq} = strftime('%Y-%m-%d %H:%M:%f', NEW.{cq}) WHERE rowid = NEW.rowid; END;";
            sql.Append($"CREATE {trig} {Quote(name + "__" + dc.Name + "_di")} AFTER INSERT ON {tq} {body}");
            sql.Append($"CREATE {trig} {Quote(name + "__" + dc.Name + "_du")} AFTER UPDATE OF {cq} ON {tq} {body}");
        }
        foreach (var rv in rowversions)
        {
            string body = $"BEGIN UPDATE __dbts SET v = v + 1; UPDATE {tq} SET {Quote(rv)} = unhex(printf('%016X', (SELECT v FROM __dbts))) WHERE rowid = NEW.rowid; END;";
            sql.Append($"CREATE {trig} {Quote(name + "__" + rv + "_i")} AFTER INSERT ON {tq} {body}");
            sql.Append($"CREATE {trig} {Quote(name + "__" + rv + "_u")} AFTER UPDATE ON {tq} {body}");
        }
        Atomic(() =>
        {
            Exec(sql.ToString());
            if (identCol != null && !temp) Run("INSERT INTO main.__identity (tbl, col, type, seed, alias) VALUES (@t, @c, @y, @s, @a)", null, new() { ["@t"] = name, ["@c"] = identCol, ["@y"] = identDecl, ["@s"] = seed, ["@a"] = alias ? 1L : 0L });
            if (alias && seed > 1) Run($"INSERT INTO {(temp ? "temp" : "main")}.sqlite_sequence (name, seq) VALUES (@t, @s)", null, new() { ["@t"] = name, ["@s"] = seed - 1 });
        }, temp);
        if (temp) { tempIdent[name] = new TableInfo { Name = name, IdentCol = identCol, IdentType = ColType.Parse(identDecl) ?? ColType.BigIntT, IdentAlias = alias, Seed = seed }; }
        if (name.StartsWith('@')) tableVars.Add(name);
        SchemaChanged(temp);
    }

    static List<Tok> Spaced(List<Tok> t) { var r = new List<Tok>(); foreach (var k in t) { r.Add(k); r.Add(new Tok(TT.Ws, " ")); } return r; }

    static List<string> ColList(List<Tok> d, int from)
    {
        int lp = d.FindIndex(from, x => x.IsOp("(")); int rp = Match(d, lp);
        return d.GetRange(lp + 1, rp - lp - 1).Where(x => x.T == TT.Word && !x.Is("ASC") && !x.Is("DESC")).Select(x => x.S).ToList();
    }

    void Reseed(TableInfo t, long seq)
    {
        string schema = t.Temp ? "temp" : "main";
        Run($"DELETE FROM {schema}.sqlite_sequence WHERE name = @t; INSERT INTO {schema}.sqlite_sequence (name, seq) VALUES (@t, @s)", null, new() { ["@t"] = t.Name, ["@s"] = seq });
    }

    void Drop(List<Tok> s, TdsWriter w, bool rpc)
    {
        string k = s[1].S.ToUpperInvariant();
        bool ifExists = s.Count > 3 && s[2].Is("IF") && s[3].Is("EXISTS");
        var names = s.Skip(ifExists ? 4 : 2).Where(x => x.T == TT.Word).Select(x => x.S).ToList();
        // DROP of any other object kind, such as PROCEDURE or FUNCTION, reports success and
        // changes nothing. A missing index, view or database raises no error here, as opposed to
        // SQL Server.
        switch (k)
        {
            case "TABLE":
                foreach (var n in names.Where(n => !n.Equals("dbo", StringComparison.OrdinalIgnoreCase)))
                {
                    bool temp = n.StartsWith('#');
                    if (!ifExists && Table(n) == null) throw new SqlError(3701, $"Cannot drop the table '{n}', because it does not exist or you do not have permission.", 11);
                    Exec($"DROP TABLE IF EXISTS {(temp ? "temp." : "")}{Quote(n)}");
                    if (temp) tempIdent.Remove(n); else Run("DELETE FROM main.__identity WHERE tbl = @t", null, new() { ["@t"] = n });
                    SchemaChanged(temp);
                }
                break;
            case "DATABASE": foreach (var n in names) srv.DropCatalog(n); break;
            case "INDEX": Exec($"DROP INDEX IF EXISTS {Quote(names.Count > 1 && s.Any(x => x.IsOp(".")) ? names[^1] : names[0])}"); break;
            case "VIEW": foreach (var n in names) Exec($"DROP VIEW IF EXISTS {Quote(n)}"); SchemaChanged(false); break;
        }
        Done(w, rpc, 0, null);
    }

    void Alter(List<Tok> st, List<Tok> s, TdsWriter w, bool rpc)
    {
        // Only ADD column, ADD DEFAULT … FOR and DROP COLUMN on a table change anything. ALTER
        // COLUMN, added keys and checks, and every other ALTER report success without effect,
        // while SQL Server applies them.
        if (s[1].Is("TABLE"))
        {
            string table = s[2].S;
            if (s.Count > 4 && s[3].IsOp(".")) { s = s.Take(2).Concat(s.Skip(4)).ToList(); table = s[2].S; }
            int add = s.FindIndex(x => x.Is("ADD"));
            if (add > 0 && !s[add + 1].Is("CONSTRAINT") && !s[add + 1].Is("PRIMARY") && !s[add + 1].Is("FOREIGN") && !s[add + 1].Is("UNIQUE") && !s[add + 1].Is("CHECK") && !s[add + 1].Is("DEFAULT"))
            {
                foreach (var def in SplitTop(s.GetRange(add + 1, s.Count - add - 1)))
                {
                    var d = Sig(def);
                    if (d.Count == 0 || d[0].Is("CONSTRAINT")) continue;
                    // build a one-column CREATE to reuse the type translation, then add that column
                    CreateTable(Sig(Tokenize($"CREATE TABLE [__alter] ({Render(def)})")), 2, "#__alter");
                    var colSql = Run("SELECT sql FROM temp.sqlite_master WHERE name = '#__alter'", null, null).Rows[0][0] as string;
                    Exec("DROP TABLE temp.\"#__alter\""); tempIdent.Remove("#__alter");
                    string c = colSql[(colSql.IndexOf('(') + 1)..colSql.LastIndexOf(')')];
                    // A NOT NULL column without a default is added as nullable, where SQL Server
                    // either refuses it on a table that holds rows or keeps the column NOT NULL.
                    if (c.Contains("NOT NULL") && !c.Contains("DEFAULT")) c = c.Replace("NOT NULL", "");
                    c = c.Replace("INTEGER PRIMARY KEY AUTOINCREMENT", "BIGINT");
                    Exec($"ALTER TABLE {Quote(table)} ADD COLUMN {c}");
                }
                SchemaChanged(false);
            }
            else if (add > 0 && s.FindIndex(x => x.Is("DEFAULT")) is int def && def > add && s.FindIndex(x => x.Is("FOR")) is int forAt && forAt > def)
            {
                // ADD [CONSTRAINT n] DEFAULT (expr) FOR col: SQLite cannot alter a default, so the stored definition is edited
                string col = s[forAt + 1].S;
                string expr = Render(Rewrite(Spaced(s.GetRange(def + 1, forAt - def - 1)), this));
                var tsql = Run("SELECT sql FROM main.sqlite_master WHERE type = 'table' AND name = @t COLLATE NOCASE", null, new() { ["@t"] = table })?.Rows.FirstOrDefault()?[0] as string
                    ?? throw new SqlError(4902, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
                var tk = Tokenize(tsql); int lp = tk.FindIndex(x => x.IsOp("(")); int rp = Match(tk, lp);
                var cdefs = SplitTop(tk.GetRange(lp + 1, rp - lp - 1));
                foreach (var cd in cdefs)
                    if (Sig(cd)[0].S.Equals(col, StringComparison.OrdinalIgnoreCase) && !Sig(cd).Any(x => x.Is("DEFAULT")))
                        cd.Add(new Tok(TT.Word, " DEFAULT (" + expr + ")"));
                string newSql = Render(tk.GetRange(0, lp)) + " (" + string.Join(", ", cdefs.Select(Render)) + ")";
                long ver = Conv.ToLong(Run("PRAGMA schema_version", null, null).Rows[0][0]) ?? 0;
                Exec("PRAGMA writable_schema = ON");
                try { Run("UPDATE sqlite_master SET sql = @s WHERE type = 'table' AND name = @t COLLATE NOCASE", null, new() { ["@s"] = newSql, ["@t"] = table }); }
                finally { Exec("PRAGMA writable_schema = OFF"); }
                Exec($"PRAGMA schema_version = {ver + 1}");
                SchemaChanged(false);
            }
            else if (s.Count > 4 && s[3].Is("DROP") && s[4].Is("COLUMN"))
            {
                foreach (var n in s.Skip(5).Where(x => x.T == TT.Word)) Exec($"ALTER TABLE {Quote(table)} DROP COLUMN {Quote(n.S)}");
                SchemaChanged(false);
            }
        }
        Done(w, rpc, 0, null);
    }

    void Use(string name, TdsWriter w)
    {
        var cat = srv.FindCatalog(name) ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        if (tranDepth > 0) throw new SqlError(3902, "USE is not allowed inside a transaction by the stand-in.");
        string old = catalog;
        Open(cat);
        w.EnvChange(1, cat, old);
        Info(w, 5701, $"Changed database context to '{cat}'.");
    }

    void SetStmt(List<Tok> st, List<Tok> s, TdsWriter w, bool rpc)
    {
        if (s[1].T == TT.Var)
        {
            int eq = st.FindIndex(x => x.IsOp("="));
            var v = Eval(st.Skip(eq + 1).ToList());
            SetVar(s[1].S, v, ParamType(s[1].S));
        }
        else
        {
            // Any SET option other than NOCOUNT, FMTONLY and NO_BROWSETABLE, such as XACT_ABORT,
            // IDENTITY_INSERT or TRANSACTION ISOLATION LEVEL, is accepted and ignored, while SQL
            // Server applies it.
            bool on = s[^1].Is("ON");
            if (s[1].Is("NOCOUNT")) nocount = on;
            else if (s[1].Is("FMTONLY")) fmtOnly = on;
            else if (s[1].Is("NO_BROWSETABLE")) browse = on;
        }
    }

    void Declare(List<Tok> st, List<Tok> s, TdsWriter w, bool rpc)
    {
        if (s.Count > 2 && s[2].Is("TABLE")) { CreateTable(s, 2, s[1].S); return; }
        foreach (var part in SplitTop(st.Skip(st.IndexOf(s[0]) + 1).ToList()))
        {
            var p = Sig(part); if (p.Count < 2 || p[0].T != TT.Var) continue;
            int eq = part.FindIndex(x => x.IsOp("="));
            var typeToks = p.Skip(1).TakeWhile(x => !x.IsOp("=")).Where(x => !x.Is("AS"));
            var type = ColType.Parse(string.Concat(typeToks.Select(x => x.S)));
            object v = eq >= 0 ? Eval(part.Skip(eq + 1).ToList()) : null;
            vars[p[0].S] = new Param { Name = p[0].S, Type = type, Value = v };
        }
    }

    void ExecProc(List<Tok> s, TdsWriter w, bool rpc)
    {
        int i = 1;
        if (s.Count > 3 && s[1].T == TT.Var && s[2].IsOp("=")) i = 3;
        string name = s[i].S;
        while (i + 1 < s.Count && s[i + 1].IsOp(".")) { i++; if (s[i + 1].IsOp(".")) i++; i++; name = s[i].S; }
        var args = s.Skip(i + 1).ToList();
        switch (name.ToLowerInvariant())
        {
            case "sp_tablecollations_100": case "sp_tablecollations_90": case "sp_tablecollations":
            {
                string tn = args.FirstOrDefault(x => x.T == TT.Str)?.S ?? "";
                var parts = tn.Split('.'); tn = parts[^1].Trim('[', ']');
                var t = Table(tn) ?? throw new SqlError(208, $"Invalid object name '{tn}'.");
                var rs = new ResultSet
                {
                    Cols = { new Column("colid", ColType.IntT), new Column("name", new ColType(Kind.NVarChar, 128)), new Column("tds_collation", new ColType(Kind.Binary, 5)), new Column("collation_name", new ColType(Kind.NVarChar, 128)) }
                };
                int id = 1;
                foreach (var c in t.Cols)
                {
                    bool text = c.Type?.IsText == true;
                    // Every text column is reported with the same case-insensitive collation, even
                    // one declared with a _CS or _BIN collation, while SQL Server reports each
                    // column's own collation.
                    rs.Rows.Add(new object[] { (long)id++, c.Name, text ? TdsWriter.CollationBytes : null, text ? "SQL_Latin1_General_CP1_CI_AS" : null });
                }
                Result(w, rpc, rs); return;
            }
            case "sp_reset_connection": Reset(false, w); Done(w, rpc, 0, null); return;
            case "sp_dbcmptlevel": case "sp_fulltext_database": case "sp_addextendedproperty": case "sp_configure": case "sp_dboption": Done(w, rpc, 0, null); return;   // settings without meaning here
            case "sp_executesql":
            {
                // Only the first string literal is run. The parameter definitions and values that
                // follow are not bound, unlike SQL Server, which declares and sets them for the
                // statement.
                string text = args.FirstOrDefault(x => x.T == TT.Str)?.S ?? "";
                foreach (var st in Split(Tokenize(text))) ExecStatement(st, w, rpc);
                return;
            }
        }
        throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
    }

    object Operand(Tok k) => k.T == TT.Var ? (vars.TryGetValue(k.S, out var p) ? p.Value : throw new SqlError(137, $"Must declare the scalar variable \"{k.S}\".", 15)) : k.S;

    void BackupRestore(string kw, List<Tok> s, TdsWriter w, bool rpc)
    {
        if (!s[1].Is("DATABASE")) throw new SqlError(50000, $"{kw} {s[1].S} is not supported by the SQL Server stand-in.");
        string name = Conv.ToText(Operand(s[2]));
        int disk = s.FindIndex(x => x.Is("DISK"));
        string path = Conv.ToText(Operand(s[disk + 2]));
        if (path.Contains('\\') && !path.Contains('/')) path = path.Replace('\\', '/');
        path = Path.GetFullPath(path);   // a connection string trims a leading space of a bare name: keep the exact name given
        if (kw == "BACKUP")
        {
            string cat = srv.FindCatalog(name) ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
            try
            {
                if (File.Exists(path)) File.Delete(path);
                // The backup is a SQLite copy of the catalog, not SQL Server's backup format, so
                // SQL Server cannot restore it. Options after DISK, such as WITH REPLACE or MOVE,
                // are not read.
                using var src = srv.OpenRaw(cat); using var dst = new Microsoft.Data.Sqlite.SqliteConnection($"Data Source={path};Pooling=False");
                dst.Open(); src.BackupDatabase(dst);
            }
            catch (Exception e) when (e is not SqlError) { throw new SqlError(3201, $"Cannot open backup device '{path}'. Operating system error ({e.Message}).\r\nBACKUP DATABASE is terminating abnormally."); }
            for (int p = 10; p <= 100; p += 10) Info(w, 3211, $"{p} percent processed.");
            long pages = new FileInfo(path).Length / 4096;
            // The progress steps, time and rate are fixed text, and pages is the file size divided
            // by 4096; SQL Server reports measured figures.
            Info(w, 3014, $"BACKUP DATABASE successfully processed {pages} pages in 0.010 seconds (1.000 MB/sec).");
        }
        else
        {
            if (!File.Exists(path)) throw new SqlError(3201, $"Cannot open backup device '{path}'. Operating system error 2(The system cannot find the file specified.).\r\nRESTORE DATABASE is terminating abnormally.");
            string cat = srv.FindCatalog(name);
            if (cat == null) { srv.CreateCatalog(name); cat = srv.FindCatalog(name); }
            using (var src = new Microsoft.Data.Sqlite.SqliteConnection($"Data Source={path};Pooling=False;Mode=ReadOnly"))
            using (var dst = srv.OpenRaw(cat)) { src.Open(); src.BackupDatabase(dst); }
            srv.Bump(cat);
            for (int p = 10; p <= 100; p += 10) Info(w, 3211, $"{p} percent processed.");
            Info(w, 3014, "RESTORE DATABASE successfully processed 0 pages in 0.010 seconds (1.000 MB/sec).");
        }
        Done(w, rpc, 0, null);
    }

    void If(List<Tok> st, TdsWriter w, bool rpc)
    {
        int ifAt = st.FindIndex(x => x.Is("IF"));
        int body = -1, d = 0;
        for (int i = ifAt + 1; i < st.Count; i++)
        {
            if (st[i].IsOp("(")) d++; else if (st[i].IsOp(")")) d--;
            else if (d == 0 && st[i].T == TT.Word && !st[i].Q && IsStarter(st[i].S) && i > NextSig(st, ifAt)) { body = i; break; }
        }
        if (body < 0) throw new SqlError(102, "Incorrect syntax near the IF condition.", 15);
        var cond = st.GetRange(ifAt + 1, body - ifAt - 1);
        string csql = $"SELECT CASE WHEN {Render(Rewrite(cond, this))} THEN 1 ELSE 0 END";
        RefreshCatalogViews(csql);
        var rs = Run(csql, null, null);
        // When the condition is false, nothing after it runs, an ELSE branch included, whereas SQL
        // Server runs the ELSE statement.
        if (Conv.ToLong(rs.Rows[0][0]) != 1) return;
        var b = st.GetRange(body, st.Count - body);
        if (b.First(x => x.T != TT.Ws).Is("BEGIN") && !Sig(b)[1].Is("TRAN") && !Sig(b)[1].Is("TRANSACTION")) foreach (var inner in Split(Block(b))) ExecStatement(inner, w, rpc);
        else foreach (var inner in Split(b)) ExecStatement(inner, w, rpc);
    }

    static bool IsStarter(string w) => w.ToUpperInvariant() is "SELECT" or "INSERT" or "UPDATE" or "DELETE" or "SET" or "DECLARE" or "CREATE" or "DROP" or "ALTER" or "MERGE" or "EXEC" or "EXECUTE" or "TRUNCATE" or "PRINT" or "BEGIN" or "RETURN" or "USE" or "BACKUP" or "RESTORE";
}
