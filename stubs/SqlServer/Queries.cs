// Stand-in for SQL Server: SELECT, INSERT, UPDATE, DELETE, EXEC and expression evaluation of a session,
// run through SQLite with the statements translated by Translator.cs.
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

sealed partial class Session
{
    // ---- running SQLite ----------------------------------------------------------------------------

    SqliteCommand Command(string sql, List<KeyValuePair<string, object>> ps)
    {
        var cmd = db.CreateCommand();
        cmd.CommandText = sql;
        foreach (var p in ps) cmd.Parameters.AddWithValue(p.Key, p.Value ?? DBNull.Value);
        if (server.Verbose) Console.WriteLine($"[{Spid}]   sqlite: {sql}");
        return cmd;
    }

    void Prepare(Translator tr)
    {
        if (!tr.UsesDatabases) return;
        Run(db, "DELETE FROM temp.__dbs");
        int id = 1;
        foreach (var name in server.Databases())
        {
            using var cmd = db.CreateCommand();
            cmd.CommandText = "INSERT INTO temp.__dbs VALUES ($n, $i)";
            cmd.Parameters.AddWithValue("$n", name); cmd.Parameters.AddWithValue("$i", name.Equals("master", StringComparison.OrdinalIgnoreCase) ? 1 : name.Equals("tempdb", StringComparison.OrdinalIgnoreCase) ? 2 : 4 + id++);
            cmd.ExecuteNonQuery();
        }
    }

    /// <summary>Runs a query and returns its rows converted to the columns' types (unknown types are worked out from the values).</summary>
    List<object[]> Query(string sql, List<KeyValuePair<string, object>> ps, List<Column> cols)
    {
        var raw = new List<object[]>();
        using (var cmd = Command(sql, ps))
        using (var r = cmd.ExecuteReader())
            while (r.Read())
            {
                var row = new object[cols.Count];
                for (int i = 0; i < cols.Count && i < r.FieldCount; i++) row[i] = r.GetValue(i);
                raw.Add(row);
            }
        for (int i = 0; i < cols.Count; i++)
            if (cols[i].Type.Kind == TK.Unknown)
            {
                var vals = raw.Select(x => x[i]).Where(v => v != null && v is not DBNull).ToList();
                SqlType t = vals.Count == 0 ? SqlType.Int
                    : vals.All(v => v is long) ? (vals.All(v => (long)v is >= int.MinValue and <= int.MaxValue) ? SqlType.Int : SqlType.BigInt)
                    : vals.All(v => v is long or double) ? SqlType.Float
                    : vals.All(v => v is byte[]) ? SqlType.VarBinary : new SqlType(TK.NVarChar, -1);
                cols[i] = new Column(cols[i].Name, t, cols[i].Identity);
            }
        foreach (var row in raw)
            for (int i = 0; i < cols.Count; i++) row[i] = cols[i].Type.Convert(row[i]);
        return raw;
    }

    long NonQuery(string sql, List<KeyValuePair<string, object>> ps)
    {
        using var cmd = Command(sql, ps);
        return cmd.ExecuteNonQuery();
    }

    // ---- expressions -------------------------------------------------------------------------------

    public (object value, SqlType type) Eval(ScalarExpression e, Frame f)
    {
        switch (e)
        {
            case null: return (DBNull.Value, SqlType.Unknown);
            case StringLiteral s: return (s.Value, new SqlType(s.IsNational ? TK.NVarChar : TK.VarChar, Math.Max(1, s.Value.Length)));
            case IntegerLiteral i when int.TryParse(i.Value, out var iv): return (iv, SqlType.Int);
            case NullLiteral: return (DBNull.Value, SqlType.Unknown);
            case VariableReference v: { var x = f.Var(v.Name); return (x.Value, x.Type); }
        }
        var tr = new Translator(this, f);
        var (sql, t) = tr.Expr(e, null);
        Prepare(tr);
        var cols = new List<Column> { new("", t) };
        var rows = Query("SELECT " + sql, tr.Params, cols);
        return (rows[0][0], cols[0].Type);
    }

    bool Truth(BooleanExpression b, Frame f)
    {
        var tr = new Translator(this, f);
        var sql = "SELECT CASE WHEN " + tr.Bool(b, null) + " THEN 1 ELSE 0 END";
        Prepare(tr);
        using var cmd = Command(sql, tr.Params);
        return (long)cmd.ExecuteScalar() == 1;
    }

    void SetVariable(SetVariableStatement sv, Frame f)
    {
        var v = f.Var(sv.Variable.Name);
        if (sv.CursorDefinition != null) throw new SqlError(50000, "Cursor variables are not supported by the stand-in.");
        if (sv.AssignmentKind == AssignmentKind.Equals) { v.Value = v.Type.Convert(Eval(sv.Expression, f).value); return; }
        var tr = new Translator(this, f);
        var (sql, _) = tr.Compound(sv.AssignmentKind, tr.Param(v.Value), v.Type, sv.Expression, null);
        var rows = Query("SELECT " + sql, tr.Params, new List<Column> { new("", v.Type) });
        v.Value = rows[0][0];
    }

    public void SetVarFromQuery(int i, object v) { var x = rowVars[i]; x.Value = x.Type.Convert(v); }
    public object GetVarForQuery(int i) => SqlType.ToStorage(rowVars[i].Value) ?? DBNull.Value;

    // ---- SELECT ------------------------------------------------------------------------------------

    void Select(SelectStatement sel, Frame f)
    {
        if (sel.Into != null) { SelectInto(sel, f); return; }
        var tr = new Translator(this, f);
        var (sql, cols) = tr.Select(sel);
        Prepare(tr);
        if (tr.RowVars != null)
        {
            var saved = rowVars;
            rowVars = tr.RowVars.Select(n => f.Var(n)).ToList();
            try
            {
                long n = 0;
                using (var cmd = Command(sql, tr.Params))
                using (var r = cmd.ExecuteReader())
                    while (r.Read()) n++;
                RowCount = n;
            }
            finally { rowVars = saved; }
            Done(f, false, RowCount);
            return;
        }
        if (FmtOnly) sql = "SELECT * FROM (" + sql + ") LIMIT 0";
        var rows = Query(sql, tr.Params, cols);
        RowCount = rows.Count;
        f.Sink.Result(cols, rows);
        Done(f, true, rows.Count);
    }

    void SelectInto(SelectStatement sel, Frame f)
    {
        var tr = new Translator(this, f);
        var into = sel.Into;
        sel.Into = null;
        (string sql, List<Column> cols) q;
        try { q = tr.Select(sel, null, true); }
        finally { sel.Into = into; }
        Prepare(tr);
        var name = into.BaseIdentifier.Value;
        bool temp = name.StartsWith('#');
        if (TableExists(name)) throw new SqlError(2714, $"There is already an object named '{name}' in the database.");
        var identity = q.cols.Count(c => c.Identity) == 1;
        var defs = q.cols.Select(c => Translator.Q(c.Name) + " " + (identity && c.Identity ? "INTEGER PRIMARY KEY AUTOINCREMENT"
            : c.Type.StoreDecl() + (c.Type.IsString ? " COLLATE TSQL" : "")));
        Run(db, $"CREATE {(temp ? "TEMP " : "")}TABLE {Translator.Q(name)} ({string.Join(", ", defs)})");
        InvalidateSchema();
        MadeTemp(name, f);
        var n = NonQuery($"INSERT INTO {Translator.Q(name)} ({string.Join(", ", q.cols.Select(c => Translator.Q(c.Name)))}) SELECT {string.Join(", ", q.cols.Select((_, i) => Translator.Q("c" + i)))} FROM ({q.sql})", tr.Params);
        RowCount = n;
        Done(f, false, n);
    }

    // ---- INSERT / UPDATE / DELETE ------------------------------------------------------------------

    (string sql, List<Column> cols, string alias) Target(TableReference t, Translator tr)
    {
        switch (t)
        {
            case NamedTableReference nt:
            {
                var (sql, cols) = Table(nt.SchemaObject, tr);
                return (sql, cols, nt.Alias?.Value ?? nt.SchemaObject.BaseIdentifier.Value);
            }
            case VariableTableReference vt:
            {
                var (sql, cols) = Table(vt.Variable.Name, tr);
                return (sql, cols, vt.Variable.Name);
            }
            default: throw new SqlError(50000, "Unsupported DML target: " + t.GetType().Name);
        }
    }

    /// <summary>The table behind a FROM-clause alias named as the target of UPDATE/DELETE.</summary>
    static (string sql, List<Column> cols, string alias) Target(Src src, Translator tr) => (src.Ref, src.Cols, src.Alias);

    static Column Col(List<Column> cols, string name) =>
        cols.FirstOrDefault(c => c.Name.Equals(name, StringComparison.OrdinalIgnoreCase)) ?? throw new SqlError(207, $"Invalid column name '{name}'.");

    void Insert(InsertStatement ins, Frame f, string text)
    {
        var spec = ins.InsertSpecification;
        var tr = new Translator(this, f);
        var (table, cols, _) = Target(spec.Target, tr);
        var targets = spec.Columns.Count > 0 ? spec.Columns.Select(c => Col(cols, c.MultiPartIdentifier.Identifiers[^1].Value)).ToList()
            : cols.Where(c => !c.Identity).ToList();
        var list = " (" + string.Join(", ", targets.Select(c => Translator.Q(c.Name))) + ")";
        var prefix = "";
        var scope = new Scope();
        if (ins.WithCtesAndXmlNamespaces != null) tr.Ctes(ins.WithCtesAndXmlNamespaces, scope, out prefix);
        string sql;
        switch (spec.InsertSource)
        {
            case ValuesInsertSource v when v.IsDefaultValues: sql = $"INSERT INTO {table} DEFAULT VALUES"; break;
            case ValuesInsertSource v:
            {
                if (v.RowValues.Count == 1 && v.RowValues[0].ColumnValues.Count == targets.Count && v.RowValues[0].ColumnValues.Any(e => e is DefaultLiteral))
                {
                    // VALUES (..., DEFAULT, ...): SQLite has no DEFAULT there, so the column is left out
                    var keep = v.RowValues[0].ColumnValues.Select((e, i) => (e, i)).Where(x => x.e is not DefaultLiteral).ToList();
                    var row = new RowValue();
                    foreach (var (e, _) in keep) row.ColumnValues.Add(e);
                    targets = keep.Select(x => targets[x.i]).ToList();
                    v = new ValuesInsertSource { IsDefaultValues = targets.Count == 0 };
                    v.RowValues.Add(row);
                    list = " (" + string.Join(", ", targets.Select(c => Translator.Q(c.Name))) + ")";
                    if (targets.Count == 0) { sql = $"INSERT INTO {table} DEFAULT VALUES"; break; }
                }
                var rows = v.RowValues.Select(r =>
                {
                    if (r.ColumnValues.Count != targets.Count)
                        throw new SqlError(110, "There are fewer columns in the INSERT statement than values specified in the VALUES clause.");
                    return "(" + string.Join(", ", r.ColumnValues.Select((e, i) => { var (x, t) = tr.Expr(e, scope); return Translator.ConvertTo(x, t, targets[i].Type); })) + ")";
                });
                sql = $"INSERT INTO {table}{list} VALUES {string.Join(", ", rows)}";
                break;
            }
            case SelectInsertSource s:
            {
                var (q, qcols) = tr.Query(s.Select, scope, true);
                if (qcols.Count != targets.Count) throw new SqlError(120, "The select list for the INSERT statement contains fewer items than the insert list. The number of SELECT values must match the number of INSERT columns.");
                sql = $"{prefix}INSERT INTO {table}{list} SELECT {string.Join(", ", qcols.Select((c, i) => Translator.ConvertTo(Translator.Q("c" + i), c.Type, targets[i].Type)))} FROM ({q})";
                break;
            }
            case ExecuteInsertSource e:
            {
                var cap = new CaptureSink();
                var saved = f.Sink; f.Sink = cap;
                try { Execute(e.Execute, f, cap); } finally { f.Sink = saved; }
                sql = null;
                long count = 0;
                using var cmd = db.CreateCommand();
                cmd.CommandText = $"INSERT INTO {table}{list} VALUES ({string.Join(", ", targets.Select((_, i) => "$" + i))})";
                var ps = targets.Select((_, i) => cmd.Parameters.Add(new SqliteParameter("$" + i, null))).ToList();
                foreach (var row in cap.Rows)
                {
                    for (int i = 0; i < ps.Count; i++) ps[i].Value = SqlType.ToStorage(targets[i].Type.Convert(i < row.Length ? row[i] : null)) ?? DBNull.Value;
                    count += cmd.ExecuteNonQuery();
                }
                AfterInsert(cols, count, f);
                return;
            }
            default: throw new SqlError(50000, "Unsupported INSERT source");
        }
        Prepare(tr);
        var n = NonQuery(sql, tr.Params);
        AfterInsert(cols, n, f);
    }

    void AfterInsert(List<Column> cols, long n, Frame f)
    {
        if (n > 0 && cols.Any(c => c.Identity))
        {
            using var cmd = db.CreateCommand(); cmd.CommandText = "SELECT last_insert_rowid()";
            LastIdentity = (decimal)(long)cmd.ExecuteScalar();
        }
        RowCount = n;
        Done(f, false, n);
    }

    string Top(TopRowFilter top, Translator tr) => top == null ? "" : " LIMIT " + tr.Expr(top.Expression, null).sql;

    void Update(UpdateStatement upd, Frame f)
    {
        var spec = upd.UpdateSpecification;
        var tr = new Translator(this, f);
        var scope = new Scope();
        var prefix = "";
        if (upd.WithCtesAndXmlNamespaces != null) tr.Ctes(upd.WithCtesAndXmlNamespaces, scope, out prefix);
        string from = null; Src src = null;
        if (spec.FromClause != null)
        {
            from = tr.From(spec.FromClause.TableReferences, scope);
            if (spec.Target is NamedTableReference { SchemaObject.SchemaIdentifier: null } nt0 && nt0.Alias == null) src = scope.Find(nt0.SchemaObject.BaseIdentifier.Value);
            if (src != null && !src.Rowid) throw new SqlError(50000, "UPDATE of a derived table is not supported by the stand-in.");
        }
        var (table, cols, alias) = src != null ? Target(src, tr) : Target(spec.Target, tr);
        if (src == null) scope.Srcs.Insert(0, new Src { Alias = alias, Table = alias, Cols = cols, Rowid = true });
        string self = src == null ? Translator.Q(alias) : Translator.Q(src.Alias);
        var sets = new List<string>();
        foreach (var sc in spec.SetClauses)
        {
            if (sc is not AssignmentSetClause a) throw new SqlError(50000, "Unsupported SET clause");
            if (a.Column == null) throw new SqlError(50000, "SET @variable in UPDATE is not supported by the stand-in.");
            var col = Col(cols, a.Column.MultiPartIdentifier.Identifiers[^1].Value);
            var (x, t) = tr.Compound(a.AssignmentKind, self + "." + Translator.Q(col.Name), col.Type, a.NewValue, scope);
            sets.Add(Translator.Q(col.Name) + " = " + Translator.ConvertTo(x, t, col.Type));
        }
        var where = spec.WhereClause?.SearchCondition != null ? tr.Bool(spec.WhereClause.SearchCondition, scope) : null;
        string sql;
        if (src != null)
        {
            var filter = "\"__t\".rowid = " + self + ".rowid" + (where != null ? " AND (" + where + ")" : "");
            if (spec.TopRowFilter != null)
                filter = "\"__t\".rowid IN (SELECT " + self + ".rowid FROM " + from + (where != null ? " WHERE " + where : "") + Top(spec.TopRowFilter, tr) + ") AND " + filter;
            sql = $"{prefix}UPDATE {table} AS \"__t\" SET {string.Join(", ", sets)} FROM {from} WHERE {filter}";
        }
        else
        {
            var w = where;
            if (spec.TopRowFilter != null) w = "rowid IN (SELECT rowid FROM " + table + " AS " + self + (where != null ? " WHERE " + where : "") + Top(spec.TopRowFilter, tr) + ")";
            sql = $"{prefix}UPDATE {table} AS {self} SET {string.Join(", ", sets)}{(from != null ? " FROM " + from : "")}{(w != null ? " WHERE " + w : "")}";
        }
        Prepare(tr);
        RowCount = NonQuery(sql, tr.Params);
        Done(f, false, RowCount);
    }

    void Delete(DeleteStatement del, Frame f)
    {
        var spec = del.DeleteSpecification;
        var tr = new Translator(this, f);
        var scope = new Scope();
        var prefix = "";
        if (del.WithCtesAndXmlNamespaces != null) tr.Ctes(del.WithCtesAndXmlNamespaces, scope, out prefix);
        string sql;
        if (spec.FromClause != null)
        {
            var from = tr.From(spec.FromClause.TableReferences, scope);
            Src src = spec.Target is NamedTableReference { SchemaObject.SchemaIdentifier: null } nt0 && nt0.Alias == null ? scope.Find(nt0.SchemaObject.BaseIdentifier.Value) : null;
            var (table, cols, alias) = src != null ? Target(src, tr) : Target(spec.Target, tr);
            if (src == null)
            {
                scope.Srcs.Add(new Src { Alias = alias, Table = alias, Cols = cols, Rowid = true });
                from += ", " + table + " AS " + Translator.Q(alias);
                src = scope.Srcs[^1];
            }
            var where = spec.WhereClause?.SearchCondition != null ? " WHERE " + tr.Bool(spec.WhereClause.SearchCondition, scope) : "";
            sql = $"{prefix}DELETE FROM {table} WHERE rowid IN (SELECT {Translator.Q(src.Alias)}.rowid FROM {from}{where}{Top(spec.TopRowFilter, tr)})";
        }
        else
        {
            var (table, cols, alias) = Target(spec.Target, tr);
            scope.Srcs.Add(new Src { Alias = alias, Table = alias, Cols = cols, Rowid = true });
            var where = spec.WhereClause?.SearchCondition != null ? " WHERE " + tr.Bool(spec.WhereClause.SearchCondition, scope) : "";
            sql = spec.TopRowFilter != null
                ? $"{prefix}DELETE FROM {table} WHERE rowid IN (SELECT rowid FROM {table} AS {Translator.Q(alias)}{where}{Top(spec.TopRowFilter, tr)})"
                : $"{prefix}DELETE FROM {table} AS {Translator.Q(alias)}{where}";
        }
        Prepare(tr);
        RowCount = NonQuery(sql, tr.Params);
        Done(f, false, RowCount);
    }

    // ---- EXEC --------------------------------------------------------------------------------------

    void Execute(ExecuteSpecification spec, Frame f, ISink sinkOverride)
    {
        var sink = sinkOverride ?? f.Sink;
        switch (spec.ExecutableEntity)
        {
            case ExecutableProcedureReference pr:
            {
                string name = pr.ProcedureReference.ProcedureReference != null
                    ? pr.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value
                    : SqlType.Str(f.Var(pr.ProcedureReference.ProcedureVariable.Name).Value);
                var args = new List<Arg>();
                foreach (var p in pr.Parameters)
                {
                    var a = new Arg { Name = p.Variable?.Name, Output = p.IsOutput };
                    if (p.ParameterValue is DefaultLiteral) a.Value = new DefaultMarker();
                    else if (p.ParameterValue is ColumnReferenceExpression cr && cr.MultiPartIdentifier.Count == 1)
                        a.Value = cr.MultiPartIdentifier.Identifiers[0].Value; // bare word argument
                    else if (p.ParameterValue is IdentifierLiteral il) a.Value = il.Value;
                    else a.Value = Eval(p.ParameterValue, f).value;
                    if (p.IsOutput && p.ParameterValue is VariableReference vr) a.Target = f.Var(vr.Name);
                    args.Add(a);
                }
                var status = CallProc(name, args, sink, f.Level);
                if (spec.Variable != null) { var v = f.Var(spec.Variable.Name); v.Value = v.Type.Convert(status); }
                if (!f.InProc && sink is TdsConnection tds) { tds.ReturnStatus(status); tds.DoneProc(0); }
                break;
            }
            case ExecutableStringList sl:
            {
                var text = string.Concat(sl.Strings.Select(x => SqlType.Str(Eval(x, f).value)));
                var sf = new Frame { Sink = sink, InProc = f.InProc, Level = f.Level + 1, ProcName = f.ProcName, Temps = new() };
                try { RunScript(Parse(text), sf, text); }
                finally { DropTableVars(sf); }
                break;
            }
            default: throw new SqlError(50000, "Unsupported EXEC form");
        }
    }
}
