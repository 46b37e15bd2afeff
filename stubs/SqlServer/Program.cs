// Stand-in for SQL Server: a small server that speaks TDS on 127.0.0.1 and keeps each database in a
// SQLite file of the data folder. Started as
//   dotnet SqlServer.dll --port 1433 --data DIR --user sa --password PASSWORD [--verbose]
using System.Net;
using System.Net.Sockets;

namespace SqlServerStandIn;

sealed class Server
{
    public string DataDir = "data", User = "sa", Password = "", Name = "SQLSTANDIN";
    public bool Verbose;
    int spid = 50;
    public int NextSpid() => Interlocked.Increment(ref spid);

    /// <summary>The file of a database (names are case-insensitive), or null when there is none.</summary>
    public string DbPath(string name)
    {
        if (name.Equals("tempdb", StringComparison.OrdinalIgnoreCase)) name = "master";
        foreach (var f in Directory.GetFiles(DataDir, "*.db"))
            if (Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase)) return f;
        return null;
    }

    public string CreateDb(string name)
    {
        if (name.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || name.Trim() == "") throw new SqlError(102, $"Invalid database name '{name}'.");
        var path = Path.Combine(DataDir, name + ".db");
        using var c = new Microsoft.Data.Sqlite.SqliteConnection($"Data Source={path};Pooling=False");
        c.Open();
        using var cmd = c.CreateCommand();
        cmd.CommandText = "PRAGMA journal_mode=WAL";
        cmd.ExecuteNonQuery();
        return path;
    }

    public List<string> Databases() =>
        Directory.GetFiles(DataDir, "*.db").Select(Path.GetFileNameWithoutExtension).Append("tempdb").OrderBy(n => n).ToList();

    static void Main(string[] args)
    {
        var s = new Server(); int port = 1433;
        for (int i = 0; i < args.Length; i++)
            switch (args[i])
            {
                case "--port": port = int.Parse(args[++i]); break;
                case "--data": s.DataDir = args[++i]; break;
                case "--user": s.User = args[++i]; break;
                case "--password": s.Password = args[++i]; break;
                case "--verbose": s.Verbose = true; break;
            }
        Directory.CreateDirectory(s.DataDir);
        if (s.DbPath("master") == null) s.CreateDb("master");
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, data in {Path.GetFullPath(s.DataDir)}");
        while (true)
        {
            var sock = listener.AcceptSocket();
            sock.NoDelay = true;
            new Thread(() => new TdsConnection(sock, s).Run()) { IsBackground = true }.Start();
        }
    }
}
