// Stand-in for SQL Server: a client session. Runs T-SQL batches, RPC calls and stored procedures:
// control flow, variables, cursors and procedures are executed here; queries and data changes are
// translated (Translator.cs) and run by SQLite, one database file per database.
using System.Text;
using System.Text.RegularExpressions;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

sealed class Var
{
    public SqlType Type; public object Value = DBNull.Value;
    public Var(SqlType t, object v = null) { Type = t; Value = v == null ? DBNull.Value : t.Convert(v); }
}

/// <summary>The variables and state of one batch or procedure call.</summary>
sealed class Frame
{
    public readonly Dictionary<string, Var> Vars = new(StringComparer.OrdinalIgnoreCase);
    public readonly Dictionary<string, Cursor> Cursors = new(StringComparer.OrdinalIgnoreCase);
    public readonly List<string> TableVars = new();
    /// <summary>#tables made in this procedure or EXEC, dropped when it ends (none for the batch itself).</summary>
    public List<string> Temps;
    public ISink Sink; public bool InProc; public int Level; public string ProcName = ""; public SqlError CaughtError;
    public Var Var(string name) => Vars.TryGetValue(name, out var v) ? v : throw new SqlError(137, $"Must declare the scalar variable \"{name}\".");
}

sealed class Cursor { public SelectStatement Select; public List<object[]> Rows; public int Pos; }

sealed class ReturnSignal : Exception { public int? Status; public ReturnSignal(int? s) { Status = s; } }
sealed class BreakSignal : Exception { }
sealed class ContinueSignal : Exception { }

/// <summary>Collects the result sets of INSERT ... EXEC instead of sending them.</summary>
sealed class CaptureSink : ISink
{
    public readonly List<object[]> Rows = new();
    public void Result(List<Column> cols, List<object[]> rows) => Rows.AddRange(rows);
    public void Done(bool inProc, bool isSelect, long count, bool withCount, bool error = false) { }
    public void Message(string text) { }
    public void Error(SqlError e) { }
    public void DatabaseChanged(string oldDb, string newDb) { }
    public void Transaction(bool begin, long descriptor) { }
}

sealed partial class Session : IDisposable
{
    readonly Server server;
    public readonly int Spid;
    public string Database { get; private set; }
    SqliteConnection db;
    string loginDb;
    readonly Dictionary<string, List<Column>> schema = new(StringComparer.OrdinalIgnoreCase);
    readonly HashSet<string> attached = new(StringComparer.OrdinalIgnoreCase);

    public int TranCount; public bool InTransaction => TranCount > 0; public bool LastTxnCommitted; long txnId;
    public bool NoCount, FmtOnly;
    public object LastIdentity; public long RowCount; public int LastError; public int FetchStatus = -1;
    public string User => server.User;
    public string ServerName => server.Name;
    List<Var> rowVars;

    public Session(Server s) { server = s; Spid = s.NextSpid(); }

    // ---- connection and databases ------------------------------------------------------------------

    public void Use(string name)
    {
        var path = server.DbPath(name) ?? throw new SqlError(911, $"Database '{name}' does not exist. Make sure that the name is entered correctly.");
        if (InTransaction) throw new SqlError(50000, "USE is not allowed inside a transaction by the stand-in.");
        db?.Dispose();
        db = Open(path);
        Database = Path.GetFileNameWithoutExtension(path);
        loginDb ??= Database;
        attached.Clear(); schema.Clear();
    }

    SqliteConnection Open(string path)
    {
        var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = path, Pooling = false, DefaultTimeout = 30 }.ToString());
        c.Open();
        Functions.Register(c, this);
        Run(c, "PRAGMA journal_mode=WAL; PRAGMA busy_timeout=30000; CREATE TABLE IF NOT EXISTS __objects(name TEXT PRIMARY KEY COLLATE TSQL, type TEXT, body TEXT);");
        Run(c, SystemViews);
        return c;
    }

    const string Crdate = "'2024-01-01 00:00:00.000'";
    static readonly string SystemViews = $@"
CREATE TEMP TABLE IF NOT EXISTS __dbs(name TEXT COLLATE TSQL, dbid INTEGER);
CREATE TEMP VIEW sysobjects AS
  SELECT name, rowid AS id, 'U' AS xtype, 'U' AS type, 1 AS uid, 0 AS parent_obj, {Crdate} AS crdate FROM main.sqlite_master
    WHERE type = 'table' AND substr(name, 1, 7) <> 'sqlite_' AND substr(name, 1, 2) <> '__'
  UNION ALL SELECT name, 1000000 + rowid, type, type, 1, 0, {Crdate} FROM main.__objects
  UNION ALL SELECT name, 2000000 + rowid, 'U', 'U', 1, 0, {Crdate} FROM temp.sqlite_master WHERE type = 'table' AND substr(name, 1, 2) <> '__';
CREATE TEMP VIEW sys_objects AS SELECT name, id AS object_id, xtype AS type, CASE xtype WHEN 'U' THEN 'USER_TABLE' WHEN 'P' THEN 'SQL_STORED_PROCEDURE' ELSE 'VIEW' END AS type_desc,
  1 AS schema_id, 0 AS parent_object_id, crdate AS create_date, crdate AS modify_date, 0 AS is_ms_shipped FROM sysobjects;
CREATE TEMP VIEW sys_tables AS SELECT name, object_id, type, type_desc, schema_id, create_date, modify_date FROM sys_objects WHERE type = 'U';
CREATE TEMP VIEW sys_procedures AS SELECT name, object_id, type, type_desc, schema_id, create_date, modify_date FROM sys_objects WHERE type = 'P';
CREATE TEMP VIEW sys_views AS SELECT name, object_id, type, type_desc, schema_id, create_date, modify_date FROM sys_objects WHERE type = 'V';
CREATE TEMP VIEW syscolumns AS SELECT o.id AS id, p.name AS name, p.cid + 1 AS colid, tsql_typelen(p.type) AS length, p.""notnull"" = 0 AS isnullable
  FROM sysobjects o JOIN pragma_table_info(o.name) p WHERE o.xtype = 'U';
CREATE TEMP VIEW sys_columns AS SELECT id AS object_id, name, colid AS column_id, length AS max_length, isnullable AS is_nullable FROM syscolumns;
CREATE TEMP VIEW INFORMATION_SCHEMA_TABLES AS SELECT tsql_dbname() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME,
  CASE xtype WHEN 'V' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM sysobjects WHERE xtype IN ('U', 'V') AND id < 2000000;
CREATE TEMP VIEW INFORMATION_SCHEMA_COLUMNS AS SELECT tsql_dbname() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, m.name AS TABLE_NAME, p.name AS COLUMN_NAME,
  p.cid + 1 AS ORDINAL_POSITION, p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE,
  tsql_typename(p.type) AS DATA_TYPE, tsql_typelen(p.type) AS CHARACTER_MAXIMUM_LENGTH
  FROM main.sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type = 'table' AND substr(m.name, 1, 7) <> 'sqlite_' AND substr(m.name, 1, 2) <> '__';
CREATE TEMP VIEW INFORMATION_SCHEMA_ROUTINES AS SELECT tsql_dbname() AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, name AS SPECIFIC_NAME,
  'PROCEDURE' AS ROUTINE_TYPE, body AS ROUTINE_DEFINITION FROM main.__objects WHERE type = 'P';
CREATE TEMP VIEW INFORMATION_SCHEMA_VIEWS AS SELECT tsql_dbname() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME, body AS VIEW_DEFINITION FROM main.__objects WHERE type = 'V';
CREATE TEMP VIEW sysprocesses AS SELECT 0 AS spid, 0 AS dbid, '' AS loginame, '' AS status, '' AS hostname, '' AS program_name WHERE 0;
CREATE TEMP VIEW sysdatabases AS SELECT name, dbid, {Crdate} AS crdate FROM __dbs;
CREATE TEMP VIEW sys_databases AS SELECT name, dbid AS database_id, {Crdate} AS create_date, 0 AS state FROM __dbs;
";

    static void Run(SqliteConnection c, string sql)
    {
        using var cmd = c.CreateCommand(); cmd.CommandText = sql; cmd.ExecuteNonQuery();
    }

    public void Reset()
    {
        if (InTransaction) { try { Run(db, "ROLLBACK"); } catch (SqliteException) { } TranCount = 0; }
        NoCount = false; FmtOnly = false;
        if (!Database.Equals(loginDb, StringComparison.OrdinalIgnoreCase)) { Use(loginDb); return; }
        var temps = new List<string>();
        using (var cmd = db.CreateCommand())
        {
            cmd.CommandText = "SELECT name FROM temp.sqlite_master WHERE type = 'table' AND substr(name, 1, 2) <> '__'";
            using var r = cmd.ExecuteReader();
            while (r.Read()) temps.Add(r.GetString(0));
        }
        foreach (var t in temps) Run(db, "DROP TABLE temp." + Translator.Q(t));
        InvalidateSchema();
    }

    public void Dispose()
    {
        try { if (InTransaction) Run(db, "ROLLBACK"); } catch (SqliteException) { }
        db?.Dispose();
    }

    /// <summary>An object name as OBJECT_ID sees it: brackets, schema and tempdb prefix removed.</summary>
    public static string ObjectName(string s)
    {
        var parts = Regex.Matches(s, @"\[([^\]]*(?:\]\][^\]]*)*)\]|""([^""]*)""|([^.\s]+)").Select(m => m.Groups[1].Success ? m.Groups[1].Value.Replace("]]", "]") : m.Groups[2].Success ? m.Groups[2].Value : m.Groups[3].Value).ToList();
        return parts.Count == 0 ? s : parts[^1];
    }

    static readonly Dictionary<string, string> sysNames = new(StringComparer.OrdinalIgnoreCase)
    {
        ["sysobjects"] = "sysobjects", ["syscolumns"] = "syscolumns", ["sysprocesses"] = "sysprocesses", ["sysdatabases"] = "sysdatabases",
    };

    /// <summary>The SQLite name of a table and its columns.</summary>
    public (string sql, List<Column> cols) Table(SchemaObjectName name, Translator tr)
    {
        string baseName = name.BaseIdentifier.Value, schemaName = name.SchemaIdentifier?.Value, dbName = name.DatabaseIdentifier?.Value;
        string prefix = "";
        if (schemaName != null && (schemaName.Equals("sys", StringComparison.OrdinalIgnoreCase) || schemaName.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)))
            baseName = schemaName + "_" + baseName;
        if (baseName.Equals("sysdatabases", StringComparison.OrdinalIgnoreCase) || baseName.Equals("sys_databases", StringComparison.OrdinalIgnoreCase))
            if (tr != null) tr.UsesDatabases = true;
        bool system = IsSystem(baseName);
        if (dbName != null && !system && !baseName.StartsWith('#') && !dbName.Equals(Database, StringComparison.OrdinalIgnoreCase) && !dbName.Equals("tempdb", StringComparison.OrdinalIgnoreCase))
        {
            Attach(dbName);
            prefix = Translator.Q(dbName) + ".";
        }
        return Table(baseName, tr, prefix);
    }

    public (string sql, List<Column> cols) Table(string baseName, Translator tr, string prefix = "")
    {
        var key = prefix + baseName;
        if (!schema.TryGetValue(key, out var cols))
        {
            cols = new List<Column>();
            string dbq = prefix == "" ? "" : prefix;
            bool autoinc = false;
            using (var cmd = db.CreateCommand())
            {
                cmd.CommandText = $"SELECT sql FROM {(dbq == "" ? "" : dbq)}sqlite_master WHERE name = $n COLLATE NOCASE UNION ALL SELECT sql FROM temp.sqlite_master WHERE name = $n COLLATE NOCASE";
                cmd.Parameters.AddWithValue("$n", baseName);
                var sql = cmd.ExecuteScalar() as string;
                autoinc = sql != null && sql.Contains("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase);
            }
            using (var cmd = db.CreateCommand())
            {
                cmd.CommandText = $"PRAGMA {dbq}table_info({Translator.Q(baseName)})";
                using var r = cmd.ExecuteReader();
                while (r.Read())
                {
                    var type = r.GetString(2);
                    bool ident = autoinc && r.GetInt64(5) == 1 && type.Equals("INTEGER", StringComparison.OrdinalIgnoreCase);
                    cols.Add(new Column(r.GetString(1), SqlType.Parse(type), ident));
                }
            }
            if (cols.Count == 0) throw new SqlError(208, $"Invalid object name '{baseName}'.");
            if (IsSystem(baseName))
                for (int i = 0; i < cols.Count; i++)
                    if (cols[i].Type.Kind == TK.Unknown) cols[i] = new Column(cols[i].Name, SysType(baseName, cols[i].Name));
            schema[key] = cols;
        }
        return (prefix + Translator.Q(baseName), cols);
    }

    static bool IsSystem(string n) => sysNames.ContainsKey(n) || n.StartsWith("sys_", StringComparison.OrdinalIgnoreCase) || n.StartsWith("INFORMATION_SCHEMA_", StringComparison.OrdinalIgnoreCase);

    /// <summary>Types of the system views' columns (SQLite knows no type for a view's computed column).</summary>
    static SqlType SysType(string view, string col) => col.ToLowerInvariant() switch
    {
        var c when view.StartsWith("INFORMATION_SCHEMA_", StringComparison.OrdinalIgnoreCase) =>
            c is "ordinal_position" or "character_maximum_length" ? SqlType.Int : SqlType.NVarChar,
        "crdate" or "create_date" or "modify_date" => SqlType.DateTime,
        "xtype" or "type" => new SqlType(TK.NChar, 2),
        "is_ms_shipped" or "is_nullable" or "isnullable" => SqlType.Bit,
        var c when c.Contains("name") || c.Contains("desc") || c.StartsWith("table_") || c.StartsWith("routine_") || c.StartsWith("specific_")
            || c.Contains("definition") || c is "data_type" or "is_nullable" or "column_default" or "status" or "hostname" or "loginame" => SqlType.NVarChar,
        _ => SqlType.Int,
    };

    void Attach(string dbName)
    {
        if (attached.Contains(dbName)) return;
        var path = server.DbPath(dbName) ?? throw new SqlError(208, $"Database '{dbName}' does not exist.");
        using var cmd = db.CreateCommand();
        cmd.CommandText = "ATTACH DATABASE $p AS " + Translator.Q(dbName);
        cmd.Parameters.AddWithValue("$p", path);
        cmd.ExecuteNonQuery();
        attached.Add(dbName);
    }

    readonly Dictionary<string, (string text, TSqlStatement st)> objCache = new(StringComparer.OrdinalIgnoreCase);

    /// <summary>A stored procedure or view of the current database, parsed.</summary>
    TSqlStatement Object(string name, string type)
    {
        string body;
        using (var cmd = db.CreateCommand())
        {
            cmd.CommandText = "SELECT body FROM main.__objects WHERE name = $n AND type = $t";
            cmd.Parameters.AddWithValue("$n", name); cmd.Parameters.AddWithValue("$t", type);
            body = cmd.ExecuteScalar() as string;
        }
        if (body == null) return null;
        var key = Database + "." + name;
        if (objCache.TryGetValue(key, out var c) && c.text == body) return c.st;
        var st = Parse(body).Batches.SelectMany(b => b.Statements).First();
        objCache[key] = (body, st);
        return st;
    }

    public SelectStatement View(SchemaObjectName name)
    {
        if (name.DatabaseIdentifier != null && !name.DatabaseIdentifier.Value.Equals(Database, StringComparison.OrdinalIgnoreCase)) return null;
        if (name.SchemaIdentifier != null && !name.SchemaIdentifier.Value.Equals("dbo", StringComparison.OrdinalIgnoreCase)) return null;
        return (Object(name.BaseIdentifier.Value, "V") as ViewStatementBody)?.SelectStatement;
    }

    void InvalidateSchema() => schema.Clear();

    // ---- parsing -----------------------------------------------------------------------------------

    static TSqlScript Parse(string sql)
    {
        var parser = new TSql160Parser(true);
        var frag = parser.Parse(new StringReader(sql), out var errors);
        if (errors.Count > 0)
        {
            var e = errors[0];
            throw new SqlError(102, $"Incorrect syntax near line {e.Line}: {e.Message}") { Line = e.Line };
        }
        return (TSqlScript)frag;
    }

    static readonly Regex insertBulk = new(@"^\s*insert\s+bulk\s+(?<t>(?:\[[^\]]+\]|[^\s(.]+)(?:\.(?:\[[^\]]*\]|[^\s(.]*))*)\s*\((?<c>.*)\)", RegexOptions.IgnoreCase | RegexOptions.Singleline);

    // ---- entry points ------------------------------------------------------------------------------

    public TdsConnection.BulkTarget ExecuteBatch(string sql, ISink sink)
    {
        InvalidateSchema();
        var m = insertBulk.Match(sql);
        if (m.Success)
        {
            var t = new TdsConnection.BulkTarget { Table = m.Groups["t"].Value };
            foreach (Match c in Regex.Matches(m.Groups["c"].Value, @"(?:^|,)\s*(\[(?<n>[^\]]+)\]|(?<n>\w+))"))
                t.Columns.Add(c.Groups["n"].Value);
            return t;
        }
        if (Regex.IsMatch(sql, @"^\s*backup\s+log\b", RegexOptions.IgnoreCase)) return null; // the stand-in keeps no transaction log
        var f = new Frame { Sink = sink };
        try { RunScript(Parse(sql), f, sql); }
        finally { DropTableVars(f); }
        return null;
    }

    void RunScript(TSqlScript script, Frame f, string text)
    {
        foreach (var batch in script.Batches)
            try
            {
                foreach (var st in batch.Statements) Exec(st, f, text);
            }
            catch (ReturnSignal) { } // RETURN ends the batch
    }

    public (int status, List<RpcParam> outs) ExecuteRpc(string proc, List<RpcParam> ps, ISink sink)
    {
        InvalidateSchema();
        var name = ObjectName(proc);
        if (name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
        {
            var stmt = SqlType.Str(ps[0].Value);
            var decl = ps.Count > 1 && (ps[1].Name == "" || ps[1].Name.Equals("@params", StringComparison.OrdinalIgnoreCase)) ? SqlType.Str(ps[1].Value) : null;
            var args = ps.Skip(decl != null ? 2 : 1).Select(p => new Arg { Name = p.Name == "" ? null : p.Name, Value = p.Type.Convert(p.Value), Output = p.Output }).ToList();
            var status = ExecuteSql(stmt, decl, args, sink, 0);
            return (status, args.Where(a => a.Output).Select(a => new RpcParam { Name = a.Name, Value = a.Result }).ToList());
        }
        var a2 = ps.Select(p => new Arg { Name = p.Name == "" ? null : p.Name, Value = p.Default ? new DefaultMarker() : p.Type.Convert(p.Value), Output = p.Output }).ToList();
        var st = CallProc(proc, a2, sink, 0);
        return (st, a2.Where(a => a.Output).Select(a => new RpcParam { Name = a.Name, Value = a.Result }).ToList());
    }

    public void BeginTran(ISink sink)
    {
        if (TranCount == 0) { Run(db, "BEGIN IMMEDIATE"); txnId++; sink.Transaction(true, txnId); }
        TranCount++;
    }

    public void EndTran(bool commit, ISink sink)
    {
        if (TranCount == 0) throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (commit && TranCount > 1) { TranCount--; return; }
        Run(db, commit ? "COMMIT" : "ROLLBACK");
        TranCount = 0; LastTxnCommitted = commit;
        sink.Transaction(false, txnId);
    }

    public long BulkInsert(string table, List<string> names, List<object[]> rows)
    {
        var (tsql, cols) = Table(ParseName(table), null);
        var targets = names.Select(n => cols.FirstOrDefault(c => c.Name.Equals(n, StringComparison.OrdinalIgnoreCase))
            ?? throw new SqlError(207, $"Invalid column name '{n}'.")).ToList();
        bool own = !InTransaction;
        if (own) Run(db, "BEGIN IMMEDIATE");
        try
        {
            using var cmd = db.CreateCommand();
            cmd.CommandText = $"INSERT INTO {tsql} ({string.Join(", ", targets.Select(c => Translator.Q(c.Name)))}) VALUES ({string.Join(", ", targets.Select((_, i) => "$" + i))})";
            var ps = targets.Select((_, i) => cmd.Parameters.Add(new SqliteParameter("$" + i, null))).ToList();
            foreach (var row in rows)
            {
                for (int i = 0; i < ps.Count; i++) ps[i].Value = SqlType.ToStorage(targets[i].Type.Convert(row[i])) ?? DBNull.Value;
                cmd.ExecuteNonQuery();
            }
            if (own) Run(db, "COMMIT");
        }
        catch (Exception e)
        {
            if (own) Run(db, "ROLLBACK");
            if (e is SqliteException se) throw Map(se);
            throw;
        }
        RowCount = rows.Count;
        return rows.Count;
    }

    static SchemaObjectName ParseName(string name)
    {
        var parts = Regex.Matches(name, @"\[([^\]]*)\]|([^.\[\]]+)").Select(m => m.Groups[1].Success ? m.Groups[1].Value : m.Groups[2].Value).ToList();
        var so = new SchemaObjectName();
        foreach (var p in parts) so.Identifiers.Add(new Identifier { Value = p });
        return so;
    }

    // ---- procedures --------------------------------------------------------------------------------

    /// <summary>An argument of a procedure call: by name or position; Result holds an OUTPUT value afterwards.</summary>
    sealed class Arg { public string Name; public object Value; public bool Output; public object Result; public Var Target; }

    int CallProc(string procName, List<Arg> args, ISink sink, int level)
    {
        var name = ObjectName(procName);
        switch (name.ToLowerInvariant())
        {
            case "sp_executesql":
            {
                var stmt = SqlType.Str(args[0].Value);
                string decl = args.Count > 1 && args[1].Name == null ? SqlType.Str(args[1].Value) : null;
                var rest = args.Skip(decl != null ? 2 : 1).ToList();
                return ExecuteSql(stmt, decl, rest, sink, level);
            }
            case "sp_msforeachtable":
            {
                var cmdText = SqlType.Str(args[0].Value);
                var tables = new List<string>();
                using (var cmd = db.CreateCommand())
                {
                    cmd.CommandText = "SELECT name FROM sysobjects WHERE xtype = 'U' AND id < 2000000 ORDER BY name";
                    using var r = cmd.ExecuteReader();
                    while (r.Read()) tables.Add(r.GetString(0));
                }
                foreach (var t in tables)
                {
                    var text = cmdText.Replace("?", "[dbo].[" + t + "]");
                    var ff = new Frame { Sink = sink, InProc = true, Level = level + 1, Temps = new() };
                    try { RunScript(Parse(text), ff, text); } finally { DropTableVars(ff); }
                }
                return 0;
            }
            case "sp_tablecollations_100": case "sp_tablecollations_90":
            {
                var (_, cols) = Table(ParseName(SqlType.Str(args[0].Value)), null);
                sink.Result(new List<Column> { new("colid", SqlType.Int), new("name", SqlType.NVarChar), new("tds_collation", new SqlType(TK.VarBinary, 5)), new("collation_name", SqlType.NVarChar) },
                    cols.Select((c, i) => new object[] { i + 1, c.Name, DBNull.Value, DBNull.Value }).ToList());
                sink.Done(true, true, cols.Count, false);
                return 0;
            }
            case "sp_rename":
            {
                string from = ObjectName(SqlType.Str(args[0].Value)), to = SqlType.Str(args[1].Value);
                var kind = args.Count > 2 ? SqlType.Str(args[2].Value) : "object";
                if (kind.Equals("column", StringComparison.OrdinalIgnoreCase))
                {
                    var parts = SqlType.Str(args[0].Value).Split('.');
                    Run(db, $"ALTER TABLE {Translator.Q(ObjectName(string.Join(".", parts[..^1])))} RENAME COLUMN {Translator.Q(ObjectName(parts[^1]))} TO {Translator.Q(to)}");
                }
                else Run(db, $"ALTER TABLE {Translator.Q(from)} RENAME TO {Translator.Q(to)}");
                InvalidateSchema();
                return 0;
            }
        }
        var def = Object(name, "P") as ProcedureStatementBody ?? throw new SqlError(2812, $"Could not find stored procedure '{name}'.");
        return RunBody(def.Parameters, def.StatementList?.Statements ?? new List<TSqlStatement>(), args, sink, level, name, null);
    }

    int ExecuteSql(string stmt, string decl, List<Arg> args, ISink sink, int level)
    {
        IList<ProcedureParameter> ps = new List<ProcedureParameter>();
        if (!string.IsNullOrWhiteSpace(decl))
            ps = ((ProcedureStatementBody)Parse("CREATE PROCEDURE __p " + decl + " AS RETURN").Batches[0].Statements[0]).Parameters;
        var script = Parse(stmt);
        return RunBody(ps, script.Batches.SelectMany(b => b.Statements).ToList(), args, sink, level, "", stmt);
    }

    int RunBody(IList<ProcedureParameter> ps, IList<TSqlStatement> body, List<Arg> args, ISink sink, int level, string procName, string text)
    {
        var pf = new Frame { Sink = sink, InProc = true, Level = level + 1, ProcName = procName, Temps = new() };
        int pos = 0;
        var bound = new List<(ProcedureParameter p, Arg a)>();
        foreach (var p in ps)
        {
            var pname = p.VariableName.Value;
            var t = SqlType.From(p.DataType);
            Arg a = args.FirstOrDefault(x => x.Name != null && x.Name.Equals(pname, StringComparison.OrdinalIgnoreCase));
            if (a == null && pos < args.Count && args[pos].Name == null) a = args[pos++];
            object v;
            if (a != null && !(a.Value is DefaultMarker)) v = a.Value;
            else if (p.Value != null) v = Eval(p.Value, pf).value;
            else throw new SqlError(201, $"Procedure or function '{procName}' expects parameter '{pname}', which was not supplied.") { Proc = procName };
            pf.Vars[pname] = new Var(t, v);
            if (a != null) bound.Add((p, a));
        }
        foreach (var a in args)
            if (a.Name != null && !ps.Any(p => p.VariableName.Value.Equals(a.Name, StringComparison.OrdinalIgnoreCase)))
                throw new SqlError(8145, $"{a.Name} is not a parameter for procedure {procName}.") { Proc = procName };
        if (args.Count(a => a.Name == null) > ps.Count)
            throw new SqlError(8144, $"Procedure or function {procName} has too many arguments specified.") { Proc = procName };
        int status = 0;
        bool noCount = NoCount; // SET NOCOUNT inside a procedure lasts until it returns
        try
        {
            foreach (var st in body) Exec(st, pf, text);
        }
        catch (ReturnSignal r) { status = r.Status ?? 0; }
        catch (SqlError e) { if (e.Proc == "") e.Proc = procName; throw; }
        finally { DropTableVars(pf); NoCount = noCount; }
        foreach (var (p, a) in bound)
            if (a.Output)
            {
                a.Result = pf.Vars[p.VariableName.Value].Value;
                if (a.Target != null) a.Target.Value = a.Target.Type.Convert(a.Result);
            }
        return status;
    }

    sealed class DefaultMarker { }

    // ---- statements --------------------------------------------------------------------------------

    void Done(Frame f, bool isSelect, long count) => f.Sink.Done(f.InProc, isSelect, count, !NoCount);

    void Exec(TSqlStatement st, Frame f, string text)
    {
        try { ExecInner(st, f, text); LastError = 0; }
        catch (SqliteException e) { LastError = 50000; throw At(Map(e), st, f); }
        catch (SqlError e) { LastError = e.Number; throw At(e, st, f); }
    }

    static SqlError At(SqlError e, TSqlStatement st, Frame f)
    {
        if (e.Line <= 1 && st.StartLine > 0) e.Line = st.StartLine;
        if (e.Proc == "") e.Proc = f.ProcName;
        return e;
    }

    static SqlError Map(SqliteException e)
    {
        var raised = Functions.Raised; Functions.Raised = null;
        if (raised != null && e.Message.Contains(raised.Message)) return raised;
        var m = e.Message;
        Match x;
        if ((x = Regex.Match(m, @"UNIQUE constraint failed: (\S+)")).Success)
            return new SqlError(2627, $"Violation of PRIMARY KEY constraint. Cannot insert duplicate key in object '{x.Groups[1].Value.Split('.')[0]}'.", 14);
        if ((x = Regex.Match(m, @"NOT NULL constraint failed: (\S+)\.(\S+)")).Success)
            return new SqlError(515, $"Cannot insert the value NULL into column '{x.Groups[2].Value}', table '{x.Groups[1].Value}'; column does not allow nulls. INSERT fails.");
        if ((x = Regex.Match(m, @"no such table: (\S+)")).Success) return new SqlError(208, $"Invalid object name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"no such column: (\S+)")).Success) return new SqlError(207, $"Invalid column name '{x.Groups[1].Value}'.");
        if ((x = Regex.Match(m, @"table (\S+) already exists")).Success) return new SqlError(2714, $"There is already an object named '{x.Groups[1].Value.Trim('\"')}' in the database.");
        if (e.SqliteErrorCode == 5 || e.SqliteErrorCode == 6) return new SqlError(1222, "Lock request time out period exceeded.");
        return new SqlError(50000, m.Replace("SQLite Error", "Error"));
    }

    void ExecInner(TSqlStatement st, Frame f, string text)
    {
        switch (st)
        {
            case BeginEndBlockStatement b: foreach (var s in b.StatementList.Statements) Exec(s, f, text); break;
            case IfStatement i:
                if (Truth(i.Predicate, f)) Exec(i.ThenStatement, f, text);
                else if (i.ElseStatement != null) Exec(i.ElseStatement, f, text);
                break;
            case WhileStatement w:
                while (Truth(w.Predicate, f))
                {
                    try { Exec(w.Statement, f, text); }
                    catch (BreakSignal) { break; }
                    catch (ContinueSignal) { }
                }
                break;
            case BreakStatement: throw new BreakSignal();
            case ContinueStatement: throw new ContinueSignal();
            case ReturnStatement r: throw new ReturnSignal(r.Expression == null ? null : (int?)(int)SqlType.Int.Convert(Eval(r.Expression, f).value) ?? 0);
            case TryCatchStatement tc:
                try { foreach (var s in tc.TryStatements.Statements) Exec(s, f, text); }
                catch (SqlError e)
                {
                    var saved = f.CaughtError; f.CaughtError = e;
                    try { foreach (var s in tc.CatchStatements.Statements) Exec(s, f, text); }
                    finally { f.CaughtError = saved; }
                }
                break;
            case DeclareVariableStatement d:
                foreach (var v in d.Declarations)
                {
                    var t = SqlType.From(v.DataType);
                    f.Vars[v.VariableName.Value] = new Var(t, v.Value != null ? Eval(v.Value, f).value : null);
                }
                break;
            case DeclareTableVariableStatement dt:
            {
                var name = dt.Body.VariableName.Value;
                Run(db, $"DROP TABLE IF EXISTS temp.{Translator.Q(name)}");
                Run(db, CreateTableSql(name, dt.Body.Definition, true, f));
                f.TableVars.Add(name); InvalidateSchema();
                break;
            }
            case SetVariableStatement sv: SetVariable(sv, f); break;
            case SelectStatement sel: Select(sel, f); break;
            case InsertStatement ins: Insert(ins, f, text); break;
            case UpdateStatement upd: Update(upd, f); break;
            case DeleteStatement del: Delete(del, f); break;
            case CreateTableStatement ct:
            {
                var n = ct.SchemaObjectName.BaseIdentifier.Value;
                Run(db, CreateTableSql(n, ct.Definition, n.StartsWith('#'), f));
                MadeTemp(n, f); InvalidateSchema();
                break;
            }
            case DropTableStatement dt:
                foreach (var o in dt.Objects)
                {
                    var n = o.BaseIdentifier.Value;
                    if (!dt.IsIfExists && !TableExists(n)) throw new SqlError(3701, $"Cannot drop the table '{n}', because it does not exist or you do not have permission.");
                    Run(db, $"DROP TABLE IF EXISTS {(n.StartsWith('#') ? "temp." : "")}{Translator.Q(n)}");
                }
                InvalidateSchema();
                break;
            case TruncateTableStatement tt:
            {
                var (t, _) = Table(tt.TableName, null);
                Run(db, $"DELETE FROM {t}");
                using (var cmd = db.CreateCommand())
                {
                    cmd.CommandText = "DELETE FROM sqlite_sequence WHERE name = $n";
                    cmd.Parameters.AddWithValue("$n", tt.TableName.BaseIdentifier.Value);
                    try { cmd.ExecuteNonQuery(); } catch (SqliteException) { }
                }
                break;
            }
            case AlterTableAddTableElementStatement at: AlterAdd(at, f); break;
            case AlterTableDropTableElementStatement ad:
                foreach (var el in ad.AlterTableDropTableElements)
                    if (el.TableElementType == TableElementType.Column)
                        Run(db, $"ALTER TABLE {Table(ad.SchemaObjectName, null).sql} DROP COLUMN {Translator.Q(el.Name.Value)}");
                InvalidateSchema();
                break;
            case AlterTableAlterColumnStatement ac: AlterColumn(ac); break;
            case AlterTableStatement: break; // constraint checks on/off
            case CreateIndexStatement ci:
            {
                var (t, _) = Table(ci.OnName, null);
                var idx = Translator.Q(ci.OnName.BaseIdentifier.Value + "_" + ci.Name.Value);
                Run(db, $"CREATE {(ci.Unique ? "UNIQUE " : "")}INDEX IF NOT EXISTS {idx} ON {t} ({string.Join(", ", ci.Columns.Select(c => Translator.Q(c.Column.MultiPartIdentifier.Identifiers[^1].Value) + (c.SortOrder == SortOrder.Descending ? " DESC" : "")))})");
                break;
            }
            case DropIndexStatement di:
                foreach (var c in di.DropIndexClauses.OfType<DropIndexClause>())
                    Run(db, $"DROP INDEX IF EXISTS {Translator.Q(c.Object.BaseIdentifier.Value + "_" + c.Index.Value)}");
                break;
            case ProcedureStatementBody pb: // CREATE / ALTER / CREATE OR ALTER PROCEDURE
            {
                var name = pb.ProcedureReference.Name.BaseIdentifier.Value;
                if (st is CreateProcedureStatement && ObjectExists(name, "P"))
                    throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
                SaveObject(name, "P", text.Substring(st.StartOffset, st.FragmentLength));
                break;
            }
            case ViewStatementBody vb:
            {
                var name = vb.SchemaObjectName.BaseIdentifier.Value;
                if (st is CreateViewStatement && ObjectExists(name, "V"))
                    throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
                SaveObject(name, "V", text.Substring(st.StartOffset, st.FragmentLength));
                break;
            }
            case DropProcedureStatement dp: DropObjects(dp.Objects, "P", dp.IsIfExists); break;
            case DropViewStatement dv: DropObjects(dv.Objects, "V", dv.IsIfExists); break;
            case ExecuteStatement ex: Execute(ex.ExecuteSpecification, f, null); break;
            case PrintStatement p: f.Sink.Message(SqlType.Str(Eval(p.Expression, f).value) ?? ""); break;
            case RaiseErrorStatement re:
            {
                var msg = Eval(re.FirstParameter, f).value;
                int sev = (int)SqlType.Int.Convert(Eval(re.SecondParameter, f).value), state = (int)SqlType.Int.Convert(Eval(re.ThirdParameter, f).value);
                var text2 = msg is string ms ? Format(ms, re.OptionalParameters.Select(x => Eval(x, f).value).ToList()) : $"Error {msg}";
                if (sev > 10) throw new SqlError(msg is string ? 50000 : (int)SqlType.Int.Convert(msg), text2, (byte)sev) { State = (byte)state };
                f.Sink.Message(text2);
                break;
            }
            case ThrowStatement th:
                if (th.ErrorNumber == null) throw f.CaughtError ?? new SqlError(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.");
                throw new SqlError((int)SqlType.Int.Convert(Eval(th.ErrorNumber, f).value), SqlType.Str(Eval(th.Message, f).value)) { State = (byte)(int)SqlType.Int.Convert(Eval(th.State, f).value) };
            case BeginTransactionStatement: BeginTran(f.Sink); break;
            case CommitTransactionStatement: if (TranCount > 0) EndTran(true, f.Sink); else throw new SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION."); break;
            case RollbackTransactionStatement: if (TranCount > 0) EndTran(false, f.Sink); else throw new SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION."); break;
            case SaveTransactionStatement: break;
            case PredicateSetStatement ps:
                if (ps.Options.HasFlag(SetOptions.NoCount)) NoCount = ps.IsOn;
                if (ps.Options.HasFlag(SetOptions.FmtOnly)) FmtOnly = ps.IsOn;
                break;
            case SetStatisticsStatement: case SetRowCountStatement: case SetIdentityInsertStatement: case SetTransactionIsolationLevelStatement:
            case SetCommandStatement: case SetOnOffStatement: case SetTextSizeStatement: case SetErrorLevelStatement:
                break;
            case UseStatement u:
            {
                var old = Database; Use(u.DatabaseName.Value);
                f.Sink.DatabaseChanged(old, Database);
                break;
            }
            case CreateDatabaseStatement cd:
            {
                var name = cd.DatabaseName.Value;
                if (server.DbPath(name) != null) throw new SqlError(1801, $"Database '{name}' already exists. Choose a different database name.");
                server.CreateDb(name);
                break;
            }
            case DropDatabaseStatement dd:
                foreach (var d in dd.Databases)
                {
                    var path = server.DbPath(d.Value);
                    if (path == null) { if (dd.IsIfExists) continue; throw new SqlError(3701, $"Cannot drop the database '{d.Value}', because it does not exist or you do not have permission."); }
                    if (d.Value.Equals(Database, StringComparison.OrdinalIgnoreCase)) throw new SqlError(3702, $"Cannot drop database \"{d.Value}\" because it is currently in use.");
                    SqliteConnection.ClearAllPools();
                    foreach (var x in new[] { "", "-wal", "-shm" }) File.Delete(path + x);
                }
                break;
            case BackupDatabaseStatement bk: Backup(bk, f); break;
            case RestoreStatement rs: Restore(rs, f); break;
            case AlterDatabaseStatement: case KillStatement: case CheckpointStatement: case DbccStatement: break;
            case DeclareCursorStatement dc: f.Cursors[dc.Name.Value] = new Cursor { Select = dc.CursorDefinition.Select }; break;
            case OpenCursorStatement oc:
            {
                var c = CursorOf(oc.Cursor, f);
                var tr = new Translator(this, f);
                var (sql, cols) = tr.Select(c.Select);
                c.Rows = Query(sql, tr.Params, cols); c.Pos = 0;
                break;
            }
            case FetchCursorStatement fc:
            {
                var c = CursorOf(fc.Cursor, f);
                var o = fc.FetchType?.Orientation ?? FetchOrientation.Next;
                if (o == FetchOrientation.First) c.Pos = 0;
                if (c.Rows != null && c.Pos < c.Rows.Count)
                {
                    var row = c.Rows[c.Pos++];
                    for (int i = 0; i < fc.IntoVariables.Count && i < row.Length; i++)
                    {
                        var v = f.Var(fc.IntoVariables[i].Name);
                        v.Value = v.Type.Convert(row[i]);
                    }
                    FetchStatus = 0;
                }
                else FetchStatus = -1;
                break;
            }
            case CloseCursorStatement cc: CursorOf(cc.Cursor, f).Rows = null; break;
            case DeallocateCursorStatement dc: f.Cursors.Remove(dc.Cursor.Name.Value); break;
            case WaitForStatement wf:
                if (wf.WaitForOption == WaitForOption.Delay && SqlType.TryDate(SqlType.Str(Eval(wf.Parameter, f).value), -1, out var delay))
                    Thread.Sleep(delay.TimeOfDay);
                break;
            case GoToStatement: case LabelStatement: break;
            default: throw new SqlError(50000, "Statement not supported by the stand-in: " + st.GetType().Name);
        }
    }

    static string Format(string msg, List<object> args)
    {
        int i = 0;
        return Regex.Replace(msg, @"%[-+ 0#]*\d*(?:\.\d+)?[dislouxX]", m => i < args.Count ? SqlType.Str(args[i++]) ?? "(null)" : m.Value);
    }

    Cursor CursorOf(CursorId id, Frame f) =>
        f.Cursors.TryGetValue(id.Name.Value, out var c) ? c : throw new SqlError(16916, $"A cursor with the name '{id.Name.Value}' does not exist.");

    bool TableExists(string name)
    {
        using var cmd = db.CreateCommand();
        cmd.CommandText = $"SELECT count(*) FROM {(name.StartsWith('#') ? "temp" : "main")}.sqlite_master WHERE type = 'table' AND name = $n COLLATE NOCASE";
        cmd.Parameters.AddWithValue("$n", name);
        return (long)cmd.ExecuteScalar() > 0;
    }

    bool ObjectExists(string name, string type)
    {
        using var cmd = db.CreateCommand();
        cmd.CommandText = "SELECT count(*) FROM main.__objects WHERE name = $n";
        cmd.Parameters.AddWithValue("$n", name);
        return (long)cmd.ExecuteScalar() > 0 || TableExists(name);
    }

    void SaveObject(string name, string type, string body)
    {
        using var cmd = db.CreateCommand();
        cmd.CommandText = "INSERT OR REPLACE INTO main.__objects(name, type, body) VALUES ($n, $t, $b)";
        cmd.Parameters.AddWithValue("$n", name); cmd.Parameters.AddWithValue("$t", type); cmd.Parameters.AddWithValue("$b", body);
        cmd.ExecuteNonQuery();
    }

    void DropObjects(IList<SchemaObjectName> names, string type, bool ifExists)
    {
        foreach (var o in names)
        {
            using var cmd = db.CreateCommand();
            cmd.CommandText = "DELETE FROM main.__objects WHERE name = $n AND type = $t";
            cmd.Parameters.AddWithValue("$n", o.BaseIdentifier.Value); cmd.Parameters.AddWithValue("$t", type);
            if (cmd.ExecuteNonQuery() == 0 && !ifExists)
                throw new SqlError(3701, $"Cannot drop the {(type == "P" ? "procedure" : "view")} '{o.BaseIdentifier.Value}', because it does not exist or you do not have permission.");
        }
    }

    void DropTableVars(Frame f)
    {
        var all = f.TableVars.Concat(f.Temps ?? new List<string>()).ToList();
        foreach (var t in all) try { Run(db, $"DROP TABLE IF EXISTS temp.{Translator.Q(t)}"); } catch (SqliteException) { }
        if (all.Count > 0) InvalidateSchema();
    }

    void MadeTemp(string name, Frame f) { if (name.StartsWith('#')) f.Temps?.Add(name); }

    // ---- DDL ---------------------------------------------------------------------------------------

    string ColumnSql(ColumnDefinition c, bool identityPk, Frame f)
    {
        var name = Translator.Q(c.ColumnIdentifier.Value);
        if (c.ComputedColumnExpression != null)
        {
            var tr = new Translator(this, f);
            return name + " GENERATED ALWAYS AS (" + tr.Expr(c.ComputedColumnExpression, null).sql + ") VIRTUAL";
        }
        var t = SqlType.From(c.DataType);
        if (c.IdentityOptions != null) return name + " INTEGER PRIMARY KEY AUTOINCREMENT";
        var sb = new StringBuilder(name + " " + t.StoreDecl());
        if (t.IsString || t.Kind == TK.Guid) sb.Append(" COLLATE TSQL");
        foreach (var k in c.Constraints)
        {
            if (k is NullableConstraintDefinition { Nullable: false }) sb.Append(" NOT NULL");
            if (k is UniqueConstraintDefinition u) sb.Append(u.IsPrimaryKey && !identityPk ? " PRIMARY KEY" : " UNIQUE");
        }
        if (c.DefaultConstraint != null) sb.Append(" DEFAULT (").Append(DefaultSql(c.DefaultConstraint.Expression, t, f)).Append(')');
        return sb.ToString();
    }

    string DefaultSql(ScalarExpression e, SqlType t, Frame f)
    {
        var (sql, et) = new Translator(this, f).Expr(e, null);
        return Translator.ConvertTo(sql, et, t);
    }

    string CreateTableSql(string name, TableDefinition def, bool temp, Frame f)
    {
        bool hasIdentity = def.ColumnDefinitions.Any(c => c.IdentityOptions != null);
        var parts = def.ColumnDefinitions.Select(c => ColumnSql(c, hasIdentity, f)).ToList();
        foreach (var k in def.TableConstraints.OfType<UniqueConstraintDefinition>())
            parts.Add((k.IsPrimaryKey && !hasIdentity ? "PRIMARY KEY (" : "UNIQUE (") + string.Join(", ", k.Columns.Select(c => Translator.Q(c.Column.MultiPartIdentifier.Identifiers[^1].Value))) + ")");
        var sql = $"CREATE {(temp ? "TEMP " : "")}TABLE {Translator.Q(name)} ({string.Join(", ", parts)})";
        var ident = def.ColumnDefinitions.FirstOrDefault(c => c.IdentityOptions?.IdentitySeed != null);
        if (ident != null)
        {
            var seed = (long)SqlType.BigInt.Convert(Eval(ident.IdentityOptions.IdentitySeed, f).value);
            if (seed != 1) sql += $"; INSERT INTO {(temp ? "temp." : "main.")}sqlite_sequence(name, seq) VALUES ('{name.Replace("'", "''")}', {seed - 1})";
        }
        return sql;
    }

    void AlterAdd(AlterTableAddTableElementStatement at, Frame f)
    {
        var (t, _) = Table(at.SchemaObjectName, null);
        foreach (var c in at.Definition.ColumnDefinitions)
        {
            var col = ColumnSql(c, true, f).Replace(" PRIMARY KEY AUTOINCREMENT", "").Replace(" UNIQUE", "");
            if (col.Contains(" NOT NULL") && c.DefaultConstraint == null) col = col.Replace(" NOT NULL", "");
            Run(db, $"ALTER TABLE {t} ADD COLUMN {col}");
        }
        foreach (var k in at.Definition.TableConstraints.OfType<UniqueConstraintDefinition>())
            Run(db, $"CREATE UNIQUE INDEX IF NOT EXISTS {Translator.Q(at.SchemaObjectName.BaseIdentifier.Value + "_" + (k.ConstraintIdentifier?.Value ?? "pk"))} ON {t} ({string.Join(", ", k.Columns.Select(c => Translator.Q(c.Column.MultiPartIdentifier.Identifiers[^1].Value)))})");
        InvalidateSchema();
    }

    /// <summary>ALTER COLUMN: SQLite keeps the type as written, so the table's stored definition is edited.</summary>
    void AlterColumn(AlterTableAlterColumnStatement ac)
    {
        var table = ac.SchemaObjectName.BaseIdentifier.Value;
        string sql;
        using (var cmd = db.CreateCommand())
        {
            cmd.CommandText = "SELECT sql FROM main.sqlite_master WHERE type = 'table' AND name = $n COLLATE NOCASE";
            cmd.Parameters.AddWithValue("$n", table);
            sql = cmd.ExecuteScalar() as string ?? throw new SqlError(4902, $"Cannot find the object \"{table}\".");
        }
        var t = SqlType.From(ac.DataType);
        var col = Regex.Escape(Translator.Q(ac.ColumnIdentifier.Value));
        var re = new Regex(col + @"\s+[\w]+(\([^)]*\))?", RegexOptions.IgnoreCase);
        var newSql = re.Replace(sql, Translator.Q(ac.ColumnIdentifier.Value) + " " + t.StoreDecl(), 1);
        if (newSql == sql) return;
        var tmp = Translator.Q("__alter_" + table);
        var cols = string.Join(", ", Table(table, null).cols.Select(c => Translator.Q(c.Name)));
        Run(db, $"ALTER TABLE {Translator.Q(table)} RENAME TO {tmp}");
        Run(db, newSql);
        Run(db, $"INSERT INTO {Translator.Q(table)} ({cols}) SELECT {cols} FROM {tmp}; DROP TABLE {tmp}");
        InvalidateSchema();
    }

    // ---- backup / restore --------------------------------------------------------------------------

    string DevicePath(IList<DeviceInfo> devices, Frame f)
    {
        var d = devices[0];
        var raw = SqlType.Str(d.PhysicalDevice != null ? Eval(d.PhysicalDevice, f).value : d.LogicalDevice.Value);
        var p = raw.Replace('\\', '/');
        if (Regex.IsMatch(p, "^[A-Za-z]:/")) p = p[2..];
        return p;
    }

    string DbNameOf(IdentifierOrValueExpression e, Frame f) =>
        e.ValueExpression != null ? SqlType.Str(Eval(e.ValueExpression, f).value) : e.Identifier.Value;

    void Backup(BackupDatabaseStatement bk, Frame f)
    {
        var name = DbNameOf(bk.DatabaseName, f);
        var src = server.DbPath(name) ?? throw new SqlError(911, $"Database '{name}' does not exist.");
        var dest = DevicePath(bk.Devices, f);
        var dir = Path.GetDirectoryName(Path.GetFullPath(dest));
        if (!Directory.Exists(dir)) throw new SqlError(3201, $"Cannot open backup device '{dest}'. Operating system error 3(The system cannot find the path specified.).");
        if (File.Exists(dest)) File.Delete(dest);
        using (var from = new SqliteConnection($"Data Source={src};Pooling=False"))
        using (var to = new SqliteConnection($"Data Source={dest};Pooling=False"))
        {
            from.Open(); to.Open();
            from.BackupDatabase(to);
            using var cmd = to.CreateCommand(); cmd.CommandText = "PRAGMA journal_mode=DELETE"; cmd.ExecuteNonQuery();
        }
        f.Sink.Message($"BACKUP DATABASE successfully processed.");
    }

    void Restore(RestoreStatement rs, Frame f)
    {
        var name = DbNameOf(rs.DatabaseName, f);
        var src = DevicePath(rs.Devices, f);
        if (!File.Exists(src)) throw new SqlError(3201, $"Cannot open backup device '{src}'. Operating system error 2(The system cannot find the file specified.).");
        var dest = server.DbPath(name) ?? server.CreateDb(name);
        using (var from = new SqliteConnection($"Data Source={src};Pooling=False;Mode=ReadOnly"))
        using (var to = new SqliteConnection($"Data Source={dest};Pooling=False"))
        {
            from.Open(); to.Open();
            from.BackupDatabase(to);
        }
        InvalidateSchema(); objCache.Clear();
        f.Sink.Message("RESTORE DATABASE successfully processed.");
    }
}
