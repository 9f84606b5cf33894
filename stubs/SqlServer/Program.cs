// Stand-in for Microsoft SQL Server: a TDS listener on 127.0.0.1 that runs what the program sends on SQLite.
using System.Collections.Concurrent;
using System.Net;
using System.Net.Sockets;
using System.Text;
using Microsoft.Data.Sqlite;

namespace SqlServer;

static class Program
{
    static int Main(string[] args)
    {
        int port = 0; string dir = null;
        var rest = new List<string>();
        for (int i = 0; i < args.Length; i++)
        {
            if (args[i] == "--port" && i + 1 < args.Length) port = int.Parse(args[++i]);
            else if (args[i] == "--data" && i + 1 < args.Length) dir = args[++i];
            else rest.Add(args[i]);
        }
        if (port == 0 && rest.Count > 0) port = int.Parse(rest[0]);
        if (dir == null && rest.Count > 1) dir = rest[1];
        if (port == 0 || dir == null)
        {
            Console.Error.WriteLine("usage: SqlServer <port> <dataFolder>   (or --port N --data DIR)");
            return 2;
        }
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        var srv = new Server(Path.GetFullPath(dir));
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start(512);
        Console.WriteLine($"listening on 127.0.0.1:{port}");
        Console.Out.Flush();
        while (true)
        {
            var sock = listener.AcceptSocket();
            sock.NoDelay = true;
            new Thread(() => new Session(srv, sock).Run()) { IsBackground = true, Name = "tds" }.Start();
        }
    }
}

/// <summary>The catalogs: one SQLite file per database in the data folder; master always exists.</summary>
sealed class Server
{
    readonly string dir;
    readonly ConcurrentDictionary<string, int> versions = new(StringComparer.OrdinalIgnoreCase);
    readonly object gate = new();

    public Server(string dataDir)
    {
        dir = dataDir;
        Directory.CreateDirectory(dir);
        if (!File.Exists(CatalogPath("master"))) CreateFile("master");
    }

    public string CatalogPath(string cat) => Path.Combine(dir, cat + ".db");

    public List<string> Catalogs()
    {
        var names = Directory.GetFiles(dir, "*.db").Select(Path.GetFileNameWithoutExtension).Where(n => !n.Equals("master", StringComparison.OrdinalIgnoreCase)).OrderBy(n => n, StringComparer.OrdinalIgnoreCase).ToList();
        // Only master is added as a system catalog; SQL Server also has tempdb, model and msdb,
        // which this stub never lists.
        names.Insert(0, "master");
        return names;
    }

    public string FindCatalog(string name)
    {
        name = name?.Trim().Trim('[', ']', '"');
        if (string.IsNullOrEmpty(name)) return null;
        return Catalogs().FirstOrDefault(c => c.Equals(name, StringComparison.OrdinalIgnoreCase));
    }

    public int Version(string cat) => versions.GetOrAdd(cat, 1);
    public void Bump(string cat) => versions.AddOrUpdate(cat, 2, (_, v) => v + 1);

    public SqliteConnection OpenRaw(string cat)
    {
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = CatalogPath(cat), Pooling = false }.ToString());
        c.Open();
        return c;
    }

    public void CreateCatalog(string name)
    {
        name = name.Trim('[', ']', '"');
        if (name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || name.Length == 0) throw new SqlError(102, $"Incorrect syntax near '{name}'.", 15);
        lock (gate)
        {
            if (FindCatalog(name) != null) throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
            CreateFile(name);
        }
        Bump(name);
    }

    void CreateFile(string name)
    {
        using var c = OpenRaw(name);
        using var cmd = c.CreateCommand();
        cmd.CommandText = "PRAGMA journal_mode=WAL;";
        cmd.ExecuteNonQuery();
        Prepare(c);
    }

    public void DropCatalog(string name)
    {
        var cat = FindCatalog(name) ?? throw new SqlError(3701, $"Cannot drop the database '{name}', because it does not exist or you do not have permission.", 11);
        if (cat.Equals("master", StringComparison.OrdinalIgnoreCase)) throw new SqlError(3708, "Cannot drop the database 'master' because it is a system database.");
        // The files are deleted without checking for sessions still using the catalog, where SQL
        // Server refuses to drop a database that is in use.
        lock (gate)
            foreach (var suffix in new[] { "", "-wal", "-shm" })
                if (File.Exists(CatalogPath(cat) + suffix)) File.Delete(CatalogPath(cat) + suffix);
        Bump(cat);
    }

    /// <summary>The side tables every catalog has: identity columns (declared type, seed) and the rowversion counter.</summary>
    public static void Prepare(SqliteConnection c)
    {
        using var cmd = c.CreateCommand();
        cmd.CommandText = "SELECT count(*) FROM sqlite_master WHERE name IN ('__identity', '__dbts')";
        if ((long)cmd.ExecuteScalar() == 2) return;
        cmd.CommandText = "CREATE TABLE IF NOT EXISTS __identity (tbl TEXT COLLATE NOCASE, col TEXT COLLATE NOCASE, type TEXT, seed INTEGER, alias INTEGER);" +
                          "CREATE TABLE IF NOT EXISTS __dbts (v INTEGER);" +
                          "INSERT INTO __dbts SELECT 2000 WHERE NOT EXISTS (SELECT 1 FROM __dbts);";
        cmd.ExecuteNonQuery();
    }
}
