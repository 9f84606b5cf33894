// Stand-in for Microsoft SQL Server: one client connection (TDS session) running its requests on a SQLite connection.
using System.Globalization;
using System.Net.Sockets;
using System.Text;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServer;

/// <summary>An error the client raises as SqlException.</summary>
sealed class SqlError : Exception
{
    public int Number; public byte Class;
    public SqlError(int number, string msg, byte cls = 16) : base(msg) { Number = number; Class = cls; }
}

sealed class ResultSet
{
    public List<Column> Cols = new(); public List<object[]> Rows = new();
}

sealed class TableInfo
{
    public string Name; public bool Temp;
    public List<(string Name, string Decl, ColType Type, bool NotNull)> Cols = new();
    public string IdentCol; public ColType IdentType; public bool IdentAlias; public long Seed = 1;
    public List<string> Keys = new();
}

sealed partial class Session : IContext
{
    readonly Server srv; readonly Socket sock; readonly NetworkStream ns;
    int packetSize = 4096; byte packetId;
    SqliteConnection conn; sqlite3 db;
    string catalog, loginCatalog, user;
    object lastIdentity; int tranDepth; long tranId; bool nocount, fmtOnly, browse; long lastRowCount;
    Dictionary<string, Param> vars = new(StringComparer.OrdinalIgnoreCase);
    readonly HashSet<string> tableVars = new(StringComparer.OrdinalIgnoreCase);
    readonly Dictionary<string, TableInfo> tempIdent = new(StringComparer.OrdinalIgnoreCase);
    Dictionary<string, TableInfo> tables; Dictionary<string, ColType> colIndex; int schemaVersion = -1, localVersion;
    string bulkTable; bool loadingSchema;

    public Session(Server s, Socket c) { srv = s; sock = c; ns = new NetworkStream(c, true); }

    // ================= packets =================
    (byte Type, byte Status, byte[] Data)? ReadMessage()
    {
        var ms = new MemoryStream(); byte type = 0, status0 = 0; bool first = true;
        var h = new byte[8];
        while (true)
        {
            if (!ReadExact(h, 8)) return null;
            int len = (h[2] << 8) | h[3];
            var body = new byte[Math.Max(0, len - 8)];
            if (!ReadExact(body, body.Length)) return null;
            if (first) { type = h[0]; status0 = h[1]; first = false; }
            ms.Write(body);
            if ((h[1] & 1) != 0) break;
        }
        return (type, status0, ms.ToArray());
    }

    bool ReadExact(byte[] b, int n)
    {
        int off = 0;
        while (off < n) { int r = ns.Read(b, off, n - off); if (r <= 0) return false; off += r; }
        return true;
    }

    void Send(byte type, byte[] payload)
    {
        int max = packetSize - 8, off = 0;
        do
        {
            int n = Math.Min(max, payload.Length - off);
            bool last = off + n >= payload.Length;
            var pk = new byte[n + 8];
            // Bytes 4 and 5, the SPID field, carry the same fixed value for every session; SQL
            // Server puts each session's own id there.
            pk[0] = type; pk[1] = (byte)(last ? 1 : 0); pk[2] = (byte)((n + 8) >> 8); pk[3] = (byte)(n + 8); pk[4] = 0; pk[5] = 0x33; pk[6] = ++packetId; pk[7] = 0;
            Buffer.BlockCopy(payload, off, pk, 8, n);
            ns.Write(pk, 0, pk.Length);
            off += n;
        } while (off < payload.Length);
        ns.Flush();
    }

    // ================= main loop =================
    public void Run()
    {
        try
        {
            var m = ReadMessage();
            if (m == null) return;
            if (m.Value.Type == 18) { SendPrelogin(); m = ReadMessage(); if (m == null) return; }
            if (m.Value.Type != 16) return;
            if (!Login(m.Value.Data)) return;
            while (true)
            {
                m = ReadMessage();
                if (m == null) break;
                var (type, status, data) = m.Value;
                var w = new TdsWriter();
                try
                {
                    if ((status & 0x18) != 0 && type != 6) Reset((status & 0x10) != 0, w);
                    switch (type)
                    {
                        case 1: { var r = new TdsReader(data); r.SkipAllHeaders(); ExecBatch(Encoding.Unicode.GetString(data, r.Pos, data.Length - r.Pos), null, w, false); break; }
                        case 3: ExecRpc(data, w); break;
                        // Requests run one at a time on this thread, so an attention packet is
                        // read only after the previous reply was sent. It cancels nothing and only
                        // gets its DONE acknowledgement, while SQL Server stops the running batch.
                        case 6: w.Done(TdsWriter.DoneAttn, 0, 0); break;
                        case 7: ExecBulk(data, w); break;
                        case 14: ExecTm(data, w); break;
                        default: w.Message(true, 50000, 16, $"TDS message type {type} is not supported by the stand-in."); w.Done(TdsWriter.DoneError, 0, 0); break;
                    }
                }
                catch (Exception e) when (e is not IOException and not SocketException)
                {
                    // a request the stand-in cannot read: answer with an error instead of dropping the connection
                    Console.Error.WriteLine("request: " + e.Message);
                    w = new TdsWriter();
                    w.Message(true, 50000, 16, e.Message);
                    w.Done(TdsWriter.DoneError, 0, 0);
                }
                Send(4, w.Ms.ToArray());
            }
        }
        catch (IOException) { }
        catch (SocketException) { }
        catch (Exception e) { Console.Error.WriteLine("session: " + e); }
        finally
        {
            try { if (tranDepth > 0) Exec("ROLLBACK"); } catch { }
            conn?.Dispose();
            try { sock.Close(); } catch { }
        }
    }

    void SendPrelogin()
    {
        // VERSION, ENCRYPTION (2 = not supported), INSTOPT, THREADID, MARS, terminator
        var opts = new (byte Tok, byte[] Data)[] {
            (0, new byte[] { 11, 0, 0x0C, 0x38, 0, 0 }), (1, new byte[] { 2 }), (2, new byte[] { 0 }), (3, Array.Empty<byte>()), (4, new byte[] { 0 }) };
        var ms = new MemoryStream();
        int off = opts.Length * 5 + 1;
        foreach (var o in opts) { ms.WriteByte(o.Tok); ms.WriteByte((byte)(off >> 8)); ms.WriteByte((byte)off); ms.WriteByte((byte)(o.Data.Length >> 8)); ms.WriteByte((byte)o.Data.Length); off += o.Data.Length; }
        ms.WriteByte(0xFF);
        foreach (var o in opts) ms.Write(o.Data);
        Send(4, ms.ToArray());
    }

    bool Login(byte[] d)
    {
        var r = new TdsReader(d);
        r.Pos = 8; int requested = r.Int();
        string Str(int at) { int o = d[at] | d[at + 1] << 8, l = d[at + 2] | d[at + 3] << 8; return l == 0 ? "" : Encoding.Unicode.GetString(d, o, l * 2); }
        // The password in the login record is never read, so any user name logs in when the
        // database exists; SQL Server authenticates the login.
        user = Str(40);
        string dbName = Str(68);
        var w = new TdsWriter();
        string cat = string.IsNullOrEmpty(dbName) ? "master" : srv.FindCatalog(dbName);
        if (cat == null)
        {
            w.Message(true, 4060, 11, $"Cannot open database \"{dbName}\" requested by the login. The login failed.");
            w.Message(true, 18456, 14, $"Login failed for user '{user}'.");
            w.Done(TdsWriter.DoneError, 0, 0);
            Send(4, w.Ms.ToArray());
            return false;
        }
        Open(cat);
        loginCatalog = cat;
        w.EnvChange(1, cat, "master");
        w.Message(false, 5701, 0, $"Changed database context to '{cat}'.");
        w.EnvChangeBin(7, TdsWriter.CollationBytes, null);
        w.EnvChange(2, "us_english", "");
        w.Message(false, 5703, 0, "Changed language setting to us_english.");
        int ps = requested is >= 512 and <= 32767 ? requested : 4096;
        w.EnvChange(4, ps.ToString(CultureInfo.InvariantCulture), "4096");
        w.LoginAck();
        w.Done(0, 0, 0);
        Send(4, w.Ms.ToArray());
        packetSize = ps;
        return true;
    }

    void Open(string cat)
    {
        conn?.Dispose();
        conn = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = srv.CatalogPath(cat), Pooling = false }.ToString());
        conn.Open();
        db = conn.Handle;
        // A locked database is waited on for at most 30 seconds and is then reported as error 1222
        // by MapError, while SQL Server by default waits with no time limit.
        raw.sqlite3_busy_timeout(db, 30000);
        catalog = cat;
        Exec("PRAGMA journal_mode=WAL; PRAGMA synchronous=NORMAL; PRAGMA trusted_schema=ON;");
        Server.Prepare(conn);
        RegisterFunctions();
        schemaVersion = -1;
        tempIdent.Clear();
    }

    void Reset(bool keepTran, TdsWriter w)
    {
        if (!keepTran && tranDepth > 0) { try { Exec("ROLLBACK"); } catch { } tranDepth = 0; }
        foreach (var t in QueryStrings("SELECT name FROM sqlite_temp_master WHERE type='table'")) { try { Exec("DROP TABLE temp." + Translator.Quote(t)); } catch { } }
        tempIdent.Clear(); localVersion++;
        lastIdentity = null; nocount = false; fmtOnly = false; browse = false; bulkTable = null;
        if (!string.Equals(catalog, loginCatalog, StringComparison.OrdinalIgnoreCase) && srv.FindCatalog(loginCatalog) != null)
        {
            string old = catalog; Open(loginCatalog);
            w.EnvChange(1, loginCatalog, old);
        }
        w.EnvChange(18, "", "");
    }

    // ================= SQLite helpers =================
    void RegisterFunctions()
    {
        conn.CreateFunction("__identity", () => lastIdentity);
        // Reports 1 for any tranDepth above zero rather than the depth itself; SQL Server's
        // @@TRANCOUNT gives the nesting level.
        conn.CreateFunction("__trancount", () => (long)(tranDepth > 0 ? 1 : 0));
        conn.CreateFunction("__rowcount", () => lastRowCount);
        conn.CreateFunction("__newid", () => Guid.NewGuid().ToString("D").ToUpperInvariant());
        conn.CreateFunction<object>("__convert", a => Functions.Convert(a), false);
        conn.CreateFunction<object>("__dateadd", a => Functions.DateAdd(a), false);
        conn.CreateFunction<object>("__datediff", a => Functions.DateDiff(a), false);
        conn.CreateFunction<object>("__datepart", a => Functions.DatePart(a), false);
        conn.CreateFunction<object>("__charindex", a => Functions.CharIndex(a), false);
    }

    public void Exec(string sql) => Run(sql, null, null);

    List<string> QueryStrings(string sql) => Run(sql, null, null)?.Rows.Select(r => Conv.ToText(r[0])).ToList() ?? new List<string>();

    static readonly bool Debug = Environment.GetEnvironmentVariable("SQLSTANDIN_DEBUG") == "1";
    SqlError Error(string sql = null)
    {
        string msg = raw.sqlite3_errmsg(db).utf8_to_string();
        if (Debug) Console.Error.WriteLine($"sqlite error: {msg}\n  in: {sql}");
        return MapError(msg);
    }

    static SqlError MapError(string msg)
    {
        string After(string p) => msg[(msg.IndexOf(p, StringComparison.Ordinal) + p.Length)..].Trim();
        if (msg.StartsWith("no such table: ")) { var n = After("no such table: "); if (n.StartsWith("main.") || n.StartsWith("temp.")) n = n[5..]; return new SqlError(208, $"Invalid object name '{n}'."); }
        if (msg.StartsWith("no such column: ")) { var n = After("no such column: "); return new SqlError(207, $"Invalid column name '{n[(n.LastIndexOf('.') + 1)..]}'."); }
        // Every unique violation is reported as a primary key violation named PK_ plus the table,
        // even for a unique index or constraint. SQL Server names the constraint that failed and
        // uses error 2601 for a unique index.
        if (msg.StartsWith("UNIQUE constraint failed: ")) { var n = After("failed: "); var tb = n.Split('.')[0]; return new SqlError(2627, $"Violation of PRIMARY KEY constraint 'PK_{tb}'. Cannot insert duplicate key in object 'dbo.{tb}'. The statement has been terminated."); }
        if (msg.StartsWith("NOT NULL constraint failed: ")) { var n = After("failed: ").Split('.'); return new SqlError(515, $"Cannot insert the value NULL into column '{n[^1]}', table '{n[0]}'; column does not allow nulls. INSERT fails. The statement has been terminated."); }
        if (msg.Contains("syntax error")) { int a = msg.IndexOf('"'), b = msg.LastIndexOf('"'); return new SqlError(102, $"Incorrect syntax near '{(a >= 0 && b > a ? msg[(a + 1)..b] : msg)}'."); }
        if (msg.StartsWith("table ") && msg.EndsWith(" already exists")) return new SqlError(2714, $"There is already an object named '{msg[6..^15].Trim('"')}' in the database.");
        if (msg.Contains("database is locked")) return new SqlError(1222, "Lock request time out period exceeded.");
        // Any other SQLite error reaches the client as error 50000 with SQLite's own message text,
        // not the number SQL Server would use.
        return new SqlError(50000, msg);
    }

    /// <summary>Runs SQLite statement text (one or more statements) and returns the rows of the last one that has columns.</summary>
    ResultSet Run(string sql, List<Hint> hints, Dictionary<string, object> extra, List<long> changes = null)
    {
        ResultSet last = null;
        string rest = sql;
        while (!string.IsNullOrWhiteSpace(rest))
        {
            int rc = raw.sqlite3_prepare_v2(db, rest, out sqlite3_stmt stmt, out string tail);
            if (rc != raw.SQLITE_OK) { stmt?.Dispose(); throw Error(rest); }
            rest = tail;
            if (stmt == null || stmt.IsInvalid) continue;
            using (stmt)
            {
                Bind(stmt, extra);
                int n = raw.sqlite3_column_count(stmt);
                var rows = new List<object[]>();
                bool readOnly = raw.sqlite3_stmt_readonly(stmt) != 0;
                // Under FMTONLY only read-only statements that return columns are skipped, so
                // statements that change data still run, while SQL Server with FMTONLY ON executes
                // none of them.
                if (!(fmtOnly && n > 0 && readOnly))
                {
                    while ((rc = raw.sqlite3_step(stmt)) == raw.SQLITE_ROW)
                    {
                        var row = new object[n];
                        for (int i = 0; i < n; i++) row[i] = ReadCol(stmt, i);
                        rows.Add(row);
                    }
                    if (rc != raw.SQLITE_DONE) throw Error(sql);
                }
                // Outer joins are detected by a word search over the whole statement text, so a
                // LEFT, RIGHT or FULL anywhere, even inside a string literal, clears the NOT NULL
                // flags. SQL Server derives nullability from the query itself.
                if (n > 0) last = Describe(stmt, n, rows, hints, System.Text.RegularExpressions.Regex.IsMatch(sql, @"\b(LEFT|RIGHT|FULL)\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase));
                if (!readOnly) changes?.Add(raw.sqlite3_changes(db));
            }
        }
        return last;
    }

    static object ReadCol(sqlite3_stmt st, int i) => raw.sqlite3_column_type(st, i) switch
    {
        raw.SQLITE_INTEGER => raw.sqlite3_column_int64(st, i),
        raw.SQLITE_FLOAT => raw.sqlite3_column_double(st, i),
        raw.SQLITE_TEXT => raw.sqlite3_column_text(st, i).utf8_to_string(),
        raw.SQLITE_BLOB => raw.sqlite3_column_blob(st, i).ToArray(),
        _ => null,
    };

    void Bind(sqlite3_stmt st, Dictionary<string, object> extra)
    {
        int n = raw.sqlite3_bind_parameter_count(st);
        for (int i = 1; i <= n; i++)
        {
            string name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
            if (name == null) continue;
            object v;
            if (extra != null && extra.TryGetValue(name, out var ev)) v = ev;
            else if (vars.TryGetValue(name, out var p)) v = p.Value;
            else throw new SqlError(137, $"Must declare the scalar variable \"{name}\".", 15);
            BindValue(st, i, v);
        }
    }

    static void BindValue(sqlite3_stmt st, int i, object v)
    {
        switch (v)
        {
            case null: case DBNull: raw.sqlite3_bind_null(st, i); break;
            case long l: raw.sqlite3_bind_int64(st, i, l); break;
            case int l: raw.sqlite3_bind_int64(st, i, l); break;
            case double d: raw.sqlite3_bind_double(st, i, d); break;
            case byte[] b: raw.sqlite3_bind_blob(st, i, b); break;
            default: raw.sqlite3_bind_text(st, i, Convert.ToString(v, CultureInfo.InvariantCulture)); break;
        }
    }

    /// <summary>Result columns with their T-SQL types: declared type of the column, else the hint for the expression, else from the values; NOT NULL where the base column is (not under an outer join).</summary>
    ResultSet Describe(sqlite3_stmt st, int n, List<object[]> rows, List<Hint> hints, bool outerJoin)
    {
        var rs = new ResultSet { Rows = rows };
        if (!loadingSchema && catalog != null) EnsureSchema();
        for (int i = 0; i < n; i++)
        {
            string name = raw.sqlite3_column_name(st, i).utf8_to_string() ?? "";
            string decl = raw.sqlite3_column_decltype(st, i).utf8_to_string();
            string tbl = raw.sqlite3_column_table_name(st, i).utf8_to_string();
            string org = raw.sqlite3_column_origin_name(st, i).utf8_to_string();
            if (org != null && name.Length > org.Length + 1 && name[org.Length] == ':' && name.StartsWith(org, StringComparison.OrdinalIgnoreCase) && name[(org.Length + 1)..].All(char.IsDigit))
                name = name[..org.Length];   // "col:1": SQLite's name for a repeated column inside a parenthesized join
            ColType t = null; bool ident = false;
            TableInfo ti = null;
            if (tbl != null && tables != null) tables.TryGetValue(tbl, out ti);
            if (ti?.IdentCol != null && string.Equals(ti.IdentCol, org, StringComparison.OrdinalIgnoreCase))
            { ident = true; t = ti.IdentType; }
            if (t == null && decl != null) t = ColType.Parse(decl);
            var h = hints != null && i < hints.Count ? hints[i] : null;
            if (h?.Type != null && (t == null || decl == null)) t = h.Type;
            if (h?.Unnamed == true) name = "";
            if (t == null) t = Infer(rows, i);
            if (t.Kind == Kind.NVarChar && t.Length > 0 && rows.Any(r => r[i] is string s && s.Length > t.Length)) t = new ColType(Kind.NVarChar, rows.Max(r => (r[i] as string)?.Length ?? 0) > 4000 ? -1 : 4000);
            if (t.Kind == Kind.VarBinary && t.Length > 0 && rows.Any(r => r[i] is byte[] b && b.Length > t.Length)) t = ColType.VarBinaryMax;
            if (name.StartsWith("__")) name = "";
            var col = new Column(name, t, ident);
            if (tbl != null && ti != null && !tbl.StartsWith("__") && !tbl.StartsWith('@'))
            { col.BaseTable = ti.Name; col.BaseColumn = org; col.Key = ti.Keys.Contains(org, StringComparer.OrdinalIgnoreCase); }
            if (ti != null && org != null && !outerJoin) col.NotNull = ident || ti.Cols.Any(c => c.NotNull && c.Name.Equals(org, StringComparison.OrdinalIgnoreCase));
            rs.Cols.Add(col);
        }
        return rs;
    }

    static ColType Infer(List<object[]> rows, int i)
    {
        var vals = rows.Select(r => r[i]).Where(v => v != null).ToList();
        // A column with no non-null values is described as int, while SQL Server describes it from
        // the expression's type.
        if (vals.Count == 0) return ColType.IntT;
        if (vals.All(v => v is long)) return vals.All(v => (long)v is >= int.MinValue and <= int.MaxValue) ? ColType.IntT : ColType.BigIntT;
        if (vals.All(v => v is long or double)) return ColType.FloatT;
        if (vals.All(v => v is byte[])) return ColType.VarBinaryMax;
        int max = vals.Max(v => Conv.ToText(v)?.Length ?? 0);
        return new ColType(Kind.NVarChar, max > 4000 ? -1 : 4000);
    }

    // ================= schema =================
    void EnsureSchema()
    {
        int v = srv.Version(catalog) * 100000 + localVersion;
        if (v == schemaVersion && tables != null) return;
        schemaVersion = v;
        var t = new Dictionary<string, TableInfo>(StringComparer.OrdinalIgnoreCase);
        var idx = new Dictionary<string, ColType>(StringComparer.OrdinalIgnoreCase);
        var saveFmt = fmtOnly; fmtOnly = false; loadingSchema = true;
        try
        {
            var ident = Run("SELECT tbl, col, type, seed, alias FROM main.__identity", null, null).Rows;
            var names = Run("SELECT name, 0 FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE '\\_\\_%' ESCAPE '\\' AND name NOT LIKE 'sqlite%' UNION ALL SELECT name, 1 FROM temp.sqlite_master WHERE type='table' AND name NOT LIKE '\\_\\_%' ESCAPE '\\'", null, null)?.Rows ?? new();
            foreach (var r in names)
            {
                var info = new TableInfo { Name = (string)r[0], Temp = (long)r[1] == 1 };
                foreach (var c in Run($"PRAGMA {(info.Temp ? "temp" : "main")}.table_info({Translator.Quote(info.Name)})", null, null)?.Rows ?? new())
                {
                    string decl = Conv.ToText(c[2]);
                    info.Cols.Add(((string)c[1], decl, ColType.Parse(decl), Conv.ToLong(c[3]) > 0 || Conv.ToLong(c[5]) > 0));
                    if (Conv.ToLong(c[5]) > 0) info.Keys.Add((string)c[1]);
                }
                var id = info.Temp ? (tempIdent.TryGetValue(info.Name, out var x) ? x : null) : null;
                if (id != null) { info.IdentCol = id.IdentCol; info.IdentType = id.IdentType; info.IdentAlias = id.IdentAlias; info.Seed = id.Seed; }
                else if (!info.Temp)
                {
                    var row = ident.FirstOrDefault(q => string.Equals((string)q[0], info.Name, StringComparison.OrdinalIgnoreCase));
                    if (row != null) { info.IdentCol = (string)row[1]; info.IdentType = ColType.Parse((string)row[2]) ?? ColType.BigIntT; info.Seed = (long)row[3]; info.IdentAlias = (long)row[4] == 1; }
                }
                if (t.ContainsKey(info.Name) && !info.Temp) continue;
                t[info.Name] = info;
                foreach (var c in info.Cols)
                {
                    var ct = string.Equals(c.Name, info.IdentCol, StringComparison.OrdinalIgnoreCase) ? info.IdentType : c.Type;
                    if (ct != null && !idx.ContainsKey(c.Name)) idx[c.Name] = ct;
                }
            }
        }
        catch { schemaVersion = -1; throw; }
        finally { fmtOnly = saveFmt; loadingSchema = false; }
        tables = t; colIndex = idx;
    }

    void SchemaChanged(bool temp) { if (temp) localVersion++; else srv.Bump(catalog); }

    TableInfo Table(string name) { EnsureSchema(); return name != null && tables.TryGetValue(name, out var t) ? t : null; }

    // IContext
    public ColType ColumnType(string column) { EnsureSchema(); return colIndex.TryGetValue(column, out var t) ? t : null; }
    public ColType ParamType(string name) => vars.TryGetValue(name, out var p) ? p.Type : null;
    public bool IsTableVar(string name) => tableVars.Contains(name);
    public string Catalog => catalog;
    public bool CatalogExists(string name) => srv.FindCatalog(name) != null;
}
