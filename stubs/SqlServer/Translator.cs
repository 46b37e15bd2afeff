// Stand-in for SQL Server: translates parsed T-SQL queries and expressions (ScriptDom) into SQLite SQL,
// working out each expression's T-SQL type so that +, comparisons, conversions and result columns
// behave as on SQL Server. Variables become bound parameters.
using System.Globalization;
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

/// <summary>A table, view or derived table in a FROM clause.</summary>
sealed class Src
{
    public string Alias, Table, Ref; public List<Column> Cols; public bool Rowid;
}

sealed class Scope
{
    public readonly List<Src> Srcs = new(); public Scope Parent; public Dictionary<string, Src> Ctes;
    public List<Column> Output; // select list, for ORDER BY
    public Src Find(string alias)
    {
        for (var s = this; s != null; s = s.Parent)
            foreach (var x in s.Srcs)
                if (string.Equals(x.Alias, alias, StringComparison.OrdinalIgnoreCase)) return x;
        for (var s = this; s != null; s = s.Parent)
            foreach (var x in s.Srcs)
                if (string.Equals(x.Table, alias, StringComparison.OrdinalIgnoreCase)) return x;
        return null;
    }
    public Src Cte(string name)
    {
        for (var s = this; s != null; s = s.Parent)
            if (s.Ctes != null && s.Ctes.TryGetValue(name, out var c)) return c;
        return null;
    }
}

sealed class Translator
{
    readonly Session s;
    readonly Frame f;
    public readonly List<KeyValuePair<string, object>> Params = new();
    /// <summary>Variables assigned row by row (SELECT @v = ...), read and written through tsql_getvar/tsql_setvar.</summary>
    public List<string> RowVars;
    public bool UsesDatabases;
    static readonly CultureInfo Inv = CultureInfo.InvariantCulture;

    public Translator(Session session, Frame frame) { s = session; f = frame; }

    public static string Q(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";
    static string Lit(string v) => "'" + v.Replace("'", "''") + "'";

    public string Param(object v)
    {
        var n = "@p" + Params.Count;
        Params.Add(new(n, SqlType.ToStorage(v)));
        return n;
    }

    // ---- queries -----------------------------------------------------------------------------------

    public (string sql, List<Column> cols) Select(SelectStatement st, Scope outer = null, bool positional = false)
    {
        var scope = new Scope { Parent = outer };
        Ctes(st.WithCtesAndXmlNamespaces, scope, out var prefix);
        var (sql, cols) = Query(st.QueryExpression, scope, positional);
        return (prefix + sql, cols);
    }

    public void Ctes(WithCtesAndXmlNamespaces w, Scope scope, out string prefix)
    {
        prefix = "";
        if (w == null || w.CommonTableExpressions.Count == 0) return;
        scope.Ctes = new(StringComparer.OrdinalIgnoreCase);
        var parts = new List<string>();
        bool recursive = false;
        foreach (var cte in w.CommonTableExpressions)
        {
            var name = cte.ExpressionName.Value;
            // a recursive CTE refers to itself: give it the anchor's columns first
            if (cte.QueryExpression is BinaryQueryExpression bq && References(cte.QueryExpression, name))
            {
                recursive = true;
                var (_, anchorCols) = Query(bq.FirstQueryExpression, new Scope { Parent = scope });
                scope.Ctes[name] = new Src { Table = name, Cols = Rename(anchorCols, cte.Columns) };
            }
            var (sql, cols) = Query(cte.QueryExpression, new Scope { Parent = scope });
            cols = Rename(cols, cte.Columns);
            scope.Ctes[name] = new Src { Table = name, Cols = cols };
            parts.Add(Q(name) + "(" + string.Join(", ", cols.Select(c => Q(c.Name))) + ") AS (" + sql + ")");
        }
        prefix = "WITH " + (recursive ? "RECURSIVE " : "") + string.Join(", ", parts) + " ";
    }

    static bool References(TSqlFragment q, string name)
    {
        var v = new NameFinder(name); q.Accept(v); return v.Found;
    }

    sealed class NameFinder : TSqlFragmentVisitor
    {
        readonly string n; public bool Found;
        public NameFinder(string name) { n = name; }
        public override void Visit(NamedTableReference node) { if (node.SchemaObject.BaseIdentifier.Value.Equals(n, StringComparison.OrdinalIgnoreCase)) Found = true; }
    }

    static List<Column> Rename(List<Column> cols, IList<Identifier> names)
    {
        if (names == null || names.Count == 0) return cols;
        return cols.Select((c, i) => new Column(i < names.Count ? names[i].Value : c.Name, c.Type, c.Identity)).ToList();
    }

    public (string sql, List<Column> cols) Query(QueryExpression q, Scope scope, bool positional = false)
    {
        switch (q)
        {
            case QuerySpecification qs: return Spec(qs, scope, positional);
            case QueryParenthesisExpression p:
            {
                var (sql, cols) = Query(p.QueryExpression, scope, positional);
                if (p.OrderByClause != null || p.OffsetClause != null)
                    return ("SELECT * FROM (" + sql + ")" + OrderBy(p.OrderByClause, new Scope { Parent = scope, Output = cols }, true) + Offset(p.OffsetClause), cols);
                return (sql, cols);
            }
            case BinaryQueryExpression b:
            {
                var (l, lc) = Query(b.FirstQueryExpression, new Scope { Parent = scope }, positional);
                var (r, rc) = Query(b.SecondQueryExpression, new Scope { Parent = scope }, positional);
                string Part(QueryExpression e, string sql) => e is QuerySpecification { TopRowFilter: null, OrderByClause: null } || e is BinaryQueryExpression ? sql : "SELECT * FROM (" + sql + ")";
                string op = b.BinaryQueryExpressionType switch
                {
                    BinaryQueryExpressionType.Union => b.All ? "UNION ALL" : "UNION",
                    BinaryQueryExpressionType.Except => "EXCEPT", _ => "INTERSECT",
                };
                var cols = lc.Select((c, i) => new Column(c.Name, i < rc.Count ? SqlType.Wider(c.Type, rc[i].Type) : c.Type)).ToList();
                var sql2 = Part(b.FirstQueryExpression, l) + " " + op + " " + Part(b.SecondQueryExpression, r);
                sql2 += OrderBy(b.OrderByClause, new Scope { Parent = scope, Output = cols }, true) + Offset(b.OffsetClause);
                return (sql2, cols);
            }
            default: throw new SqlError(50000, "Unsupported query: " + q.GetType().Name);
        }
    }

    (string, List<Column>) Spec(QuerySpecification q, Scope scope, bool positional)
    {
        var sb = new StringBuilder("SELECT ");
        if (q.UniqueRowFilter == UniqueRowFilter.Distinct) sb.Append("DISTINCT ");
        string from = q.FromClause != null ? From(q.FromClause.TableReferences, scope) : "";
        var cols = new List<Column>(); var items = new List<string>();
        foreach (var el in q.SelectElements)
        {
            switch (el)
            {
                case SelectStarExpression star:
                    foreach (var src in star.Qualifier == null ? scope.Srcs : new List<Src> { FindSrc(scope, star.Qualifier) })
                        foreach (var c in src.Cols)
                        {
                            items.Add(Q(src.Alias) + "." + Q(c.Name));
                            cols.Add(new Column(c.Name, c.Type, c.Identity && src.Rowid));
                        }
                    break;
                case SelectScalarExpression se:
                {
                    var (e, t) = Expr(se.Expression, scope);
                    string name = se.ColumnName?.Value ?? (se.Expression is ColumnReferenceExpression cr && cr.ColumnType == ColumnType.Regular
                        ? cr.MultiPartIdentifier.Identifiers[^1].Value : "");
                    bool ident = se.Expression is IdentityFunctionCall || se.ColumnName == null && se.Expression is ColumnReferenceExpression cr2 && IsIdentityRef(cr2, scope);
                    items.Add(e); cols.Add(new Column(name, t, ident));
                    break;
                }
                case SelectSetVariable sv:
                {
                    RowVars ??= new();
                    var name = sv.Variable.Name;
                    int idx = RowVars.FindIndex(x => x.Equals(name, StringComparison.OrdinalIgnoreCase));
                    if (idx < 0) { RowVars.Add(name); idx = RowVars.Count - 1; }
                    var target = f.Var(name);
                    var (e, t) = Expr(sv.Expression, scope);
                    if (sv.AssignmentKind != AssignmentKind.Equals) e = Compound(sv.AssignmentKind, "tsql_getvar(" + idx + ")", target.Type, e, t).Item1;
                    items.Add("tsql_setvar(" + idx + ", " + e + ")"); cols.Add(new Column(name, target.Type));
                    break;
                }
            }
        }
        scope.Output = cols;
        for (int i = 0; i < items.Count; i++)
        {
            var alias = positional ? "c" + i : cols[i].Name == "" ? "c" + i : cols[i].Name;
            sb.Append(i > 0 ? ", " : "").Append(items[i]).Append(" AS ").Append(Q(alias));
        }
        if (from != "") sb.Append(" FROM ").Append(from);
        if (q.WhereClause?.SearchCondition != null) sb.Append(" WHERE ").Append(Bool(q.WhereClause.SearchCondition, scope));
        if (q.GroupByClause != null)
            sb.Append(" GROUP BY ").Append(string.Join(", ", q.GroupByClause.GroupingSpecifications.Select(g => g is ExpressionGroupingSpecification eg
                ? Expr(eg.Expression, scope).sql : throw new SqlError(50000, "Unsupported GROUP BY"))));
        if (q.HavingClause != null) sb.Append(" HAVING ").Append(Bool(q.HavingClause.SearchCondition, scope));
        sb.Append(OrderBy(q.OrderByClause, scope, false));
        if (q.TopRowFilter != null)
        {
            var (n, _) = Expr(q.TopRowFilter.Expression, scope);
            if (q.TopRowFilter.Percent) n = "(SELECT CAST(ceil(count(*) * " + n + " / 100.0) AS INTEGER) FROM " + (from == "" ? "(SELECT 1)" : from) + ")";
            sb.Append(" LIMIT ").Append(n);
        }
        else sb.Append(Offset(q.OffsetClause));
        return (sb.ToString(), cols);
    }

    string Offset(OffsetClause o)
    {
        if (o == null) return "";
        return " LIMIT " + (o.FetchExpression != null ? Expr(o.FetchExpression, null).sql : "-1") + " OFFSET " + Expr(o.OffsetExpression, null).sql;
    }

    string OrderBy(OrderByClause ob, Scope scope, bool outputOnly)
    {
        if (ob == null) return "";
        var parts = new List<string>();
        foreach (var e in ob.OrderByElements)
        {
            string sql;
            if (e.Expression is ColumnReferenceExpression cr && cr.MultiPartIdentifier?.Count == 1 && scope.Output != null &&
                scope.Output.FindIndex(c => c.Name.Equals(cr.MultiPartIdentifier.Identifiers[0].Value, StringComparison.OrdinalIgnoreCase)) is int oi && oi >= 0)
                sql = Q(scope.Output[oi].Name) + (scope.Output[oi].Type.IsString ? " COLLATE TSQL" : "");
            else if (outputOnly && e.Expression is ColumnReferenceExpression cr2)
                sql = Q(cr2.MultiPartIdentifier.Identifiers[^1].Value);
            else
            {
                var (x, t) = Expr(e.Expression, scope);
                sql = x + (t.IsString ? " COLLATE TSQL" : "");
            }
            parts.Add(sql + (e.SortOrder == SortOrder.Descending ? " DESC" : ""));
        }
        return " ORDER BY " + string.Join(", ", parts);
    }

    Src FindSrc(Scope scope, MultiPartIdentifier q)
    {
        var name = q.Identifiers[^1].Value;
        return scope.Find(name) ?? throw new SqlError(4104, $"The multi-part identifier \"{string.Join(".", q.Identifiers.Select(i => i.Value))}\" could not be bound.");
    }

    bool IsIdentityRef(ColumnReferenceExpression cr, Scope scope)
    {
        var (src, col) = Resolve(cr, scope);
        return src != null && src.Rowid && col.Identity;
    }

    // ---- FROM --------------------------------------------------------------------------------------

    public string From(IList<TableReference> refs, Scope scope) => string.Join(", ", refs.Select(r => Table(r, scope)));

    string Table(TableReference r, Scope scope)
    {
        switch (r)
        {
            case NamedTableReference nt:
            {
                var name = nt.SchemaObject;
                var alias = nt.Alias?.Value ?? name.BaseIdentifier.Value;
                var cte = scope.Cte(name.BaseIdentifier.Value);
                if (cte != null && name.SchemaIdentifier == null)
                {
                    scope.Srcs.Add(new Src { Alias = alias, Table = cte.Table, Cols = cte.Cols });
                    return Q(cte.Table) + " AS " + Q(alias);
                }
                var view = s.View(name);
                if (view != null)
                {
                    var (vsql, vcols) = Select(view, null);
                    scope.Srcs.Add(new Src { Alias = alias, Table = name.BaseIdentifier.Value, Cols = vcols });
                    return "(" + vsql + ") AS " + Q(alias);
                }
                var (table, info) = s.Table(name, this);
                scope.Srcs.Add(new Src { Alias = alias, Table = name.BaseIdentifier.Value, Cols = info, Rowid = true, Ref = table });
                return table + " AS " + Q(alias);
            }
            case VariableTableReference vt:
            {
                var tname = vt.Variable.Name;
                var (table, info) = s.Table(tname, this);
                var alias = vt.Alias?.Value ?? vt.Variable.Name;
                scope.Srcs.Add(new Src { Alias = alias, Table = tname, Cols = info, Rowid = true, Ref = table });
                return table + " AS " + Q(alias);
            }
            case QueryDerivedTable dt:
            {
                var (sql, cols) = Query(dt.QueryExpression, new Scope { Parent = scope });
                cols = Rename(cols, dt.Columns);
                scope.Srcs.Add(new Src { Alias = dt.Alias.Value, Table = dt.Alias.Value, Cols = cols });
                return "(" + sql + ") AS " + Q(dt.Alias.Value);
            }
            case QualifiedJoin j:
            {
                var l = Table(j.FirstTableReference, scope); var rr = Table(j.SecondTableReference, scope);
                var kind = j.QualifiedJoinType switch
                {
                    QualifiedJoinType.Inner => " JOIN ", QualifiedJoinType.LeftOuter => " LEFT JOIN ",
                    QualifiedJoinType.RightOuter => " RIGHT JOIN ", _ => " FULL JOIN ",
                };
                return l + kind + rr + " ON " + Bool(j.SearchCondition, scope);
            }
            case UnqualifiedJoin u:
            {
                if (u.UnqualifiedJoinType != UnqualifiedJoinType.CrossJoin) throw new SqlError(50000, "CROSS/OUTER APPLY is not supported by the stand-in");
                return Table(u.FirstTableReference, scope) + " CROSS JOIN " + Table(u.SecondTableReference, scope);
            }
            case JoinParenthesisTableReference jp: return "(" + Table(jp.Join, scope) + ")";
            case PivotedTableReference pv:
            {
                // GROUP BY the other columns, one aggregate of CASE per listed value
                var inner = new Scope { Parent = scope.Parent };
                var srcSql = Table(pv.TableReference, inner);
                var src = inner.Srcs[0];
                string piv = pv.PivotColumn.MultiPartIdentifier.Identifiers[^1].Value, val = pv.ValueColumns[0].MultiPartIdentifier.Identifiers[^1].Value;
                var pivCol = src.Cols.First(c => c.Name.Equals(piv, StringComparison.OrdinalIgnoreCase));
                var valCol = src.Cols.First(c => c.Name.Equals(val, StringComparison.OrdinalIgnoreCase));
                var keep = src.Cols.Where(c => c != pivCol && c != valCol).ToList();
                var agg = pv.AggregateFunctionIdentifier.Identifiers[^1].Value.ToLowerInvariant();
                var aggType = agg is "count" or "count_big" ? SqlType.Int : valCol.Type;
                var items = keep.Select(c => Q(src.Alias) + "." + Q(c.Name) + " AS " + Q(c.Name)).Concat(pv.InColumns.Select(v =>
                    agg + "(CASE WHEN " + Compare(Q(src.Alias) + "." + Q(pivCol.Name), pivCol.Type, "=", Lit(v.Value), SqlType.VarChar) + " THEN " + Q(src.Alias) + "." + Q(valCol.Name) + " END) AS " + Q(v.Value)));
                var sql = "(SELECT " + string.Join(", ", items) + " FROM " + srcSql + (keep.Count > 0 ? " GROUP BY " + string.Join(", ", keep.Select(c => Q(src.Alias) + "." + Q(c.Name))) : "") + ") AS " + Q(pv.Alias.Value);
                scope.Srcs.Add(new Src { Alias = pv.Alias.Value, Table = pv.Alias.Value, Cols = keep.Select(c => new Column(c.Name, c.Type)).Concat(pv.InColumns.Select(v => new Column(v.Value, aggType))).ToList() });
                return sql;
            }
            case UnpivotedTableReference up:
            {
                // one SELECT per folded column, NULL values left out, the other columns carried along
                var inner = new Scope { Parent = scope.Parent };
                var srcSql = Table(up.TableReference, inner);
                var src = inner.Srcs[0];
                var folded = up.InColumns.Select(c => c.MultiPartIdentifier.Identifiers[^1].Value).ToList();
                var keep = src.Cols.Where(c => !folded.Contains(c.Name, StringComparer.OrdinalIgnoreCase)).ToList();
                var vt = folded.Select(n => src.Cols.FirstOrDefault(c => c.Name.Equals(n, StringComparison.OrdinalIgnoreCase))?.Type ?? SqlType.Unknown).Aggregate(SqlType.Unknown, SqlType.Wider);
                var parts = folded.Select(n => "SELECT " + string.Join("", keep.Select(c => Q(src.Alias) + "." + Q(c.Name) + " AS " + Q(c.Name) + ", "))
                    + Lit(n) + " AS " + Q(up.PivotColumn.Value) + ", " + Q(src.Alias) + "." + Q(n) + " AS " + Q(up.ValueColumn.Value)
                    + " FROM " + srcSql + " WHERE " + Q(src.Alias) + "." + Q(n) + " IS NOT NULL");
                var cols = keep.Select(c => new Column(c.Name, c.Type)).Append(new Column(up.PivotColumn.Value, new SqlType(TK.NVarChar, 128))).Append(new Column(up.ValueColumn.Value, vt)).ToList();
                scope.Srcs.Add(new Src { Alias = up.Alias.Value, Table = up.Alias.Value, Cols = cols });
                return "(" + string.Join(" UNION ALL ", parts) + ") AS " + Q(up.Alias.Value);
            }
            case InlineDerivedTable idt:
            {
                var rows = idt.RowValues.Select(rv => "SELECT " + string.Join(", ", rv.ColumnValues.Select((v, i) => Expr(v, scope).sql + " AS " + Q(idt.Columns[i].Value))));
                // Each column takes the first row's type at the widest length of all rows, as SQL Server sizes VALUES.
                var first = idt.Columns.Select((c, i) => new Column(c.Value, idt.RowValues.Select(rv => Expr(rv.ColumnValues[i], scope).type)
                    .Aggregate((a, b) => b.Length == -1 || (a.Length != -1 && b.Length > a.Length) ? new SqlType(a.Kind, b.Length, a.Precision, a.Scale) : a))).ToList();
                scope.Srcs.Add(new Src { Alias = idt.Alias.Value, Table = idt.Alias.Value, Cols = first });
                return "(" + string.Join(" UNION ALL ", rows) + ") AS " + Q(idt.Alias.Value);
            }
            default: throw new SqlError(50000, "Unsupported table reference: " + r.GetType().Name);
        }
    }

    // ---- expressions -------------------------------------------------------------------------------

    (Src, Column) Resolve(ColumnReferenceExpression cr, Scope scope)
    {
        var ids = cr.MultiPartIdentifier.Identifiers;
        var col = ids[^1].Value;
        if (ids.Count >= 2)
        {
            var src = scope?.Find(ids[^2].Value);
            var c = src?.Cols.FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase));
            return c == null ? (null, null) : (src, c);
        }
        for (var sc = scope; sc != null; sc = sc.Parent)
            foreach (var src in sc.Srcs)
            {
                var c = src.Cols.FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase));
                if (c != null) return (src, c);
            }
        return (null, null);
    }

    public (string sql, SqlType type) Expr(ScalarExpression e, Scope scope)
    {
        switch (e)
        {
            case ColumnReferenceExpression cr:
            {
                if (cr.ColumnType == ColumnType.Wildcard) return ("*", SqlType.Unknown);
                var ids = cr.MultiPartIdentifier.Identifiers;
                var (src, col) = Resolve(cr, scope);
                if (src != null) return (Q(src.Alias) + "." + Q(col.Name), col.Type);
                if (ids.Count == 1 && scope?.Output != null && scope.Output.FirstOrDefault(c => c.Name.Equals(ids[0].Value, StringComparison.OrdinalIgnoreCase)) is Column oc)
                    return (Q(oc.Name), oc.Type);
                if (ids.Count == 1 && scope != null && scope.Srcs.Count == 0 && scope.Parent == null)
                    throw new SqlError(207, $"Invalid column name '{ids[0].Value}'.");
                if (ids.Count >= 2 && scope?.Find(ids[^2].Value) == null)
                    throw new SqlError(4104, $"The multi-part identifier \"{string.Join(".", ids.Select(i => i.Value))}\" could not be bound.");
                if (ids.Count >= 2) throw new SqlError(207, $"Invalid column name '{ids[^1].Value}'.");
                throw new SqlError(207, $"Invalid column name '{ids[0].Value}'.");
            }
            case IntegerLiteral il:
                return (il.Value, long.TryParse(il.Value, out var iv) && (iv > int.MaxValue || iv < int.MinValue) ? new SqlType(TK.Decimal, 0, 19, 0) : SqlType.Int);
            case NumericLiteral nl:
            {
                var v = nl.Value; int dot = v.IndexOf('.'); int scale = dot < 0 ? 0 : v.Length - dot - 1;
                return (v.StartsWith('.') ? "0" + v : v, new SqlType(TK.Decimal, 0, (byte)Math.Min(38, Math.Max(v.Length - 1, scale + 1)), (byte)scale));
            }
            case RealLiteral rl: return (rl.Value, SqlType.Float);
            case MoneyLiteral ml: return (ml.Value.TrimStart('$'), SqlType.Money);
            case StringLiteral sl: return (Lit(sl.Value), new SqlType(sl.IsNational ? TK.NVarChar : TK.VarChar, Math.Max(1, sl.Value.Length)));
            case NullLiteral: return ("NULL", SqlType.Unknown);
            case BinaryLiteral bl: return ("X'" + (bl.Value.Length > 2 ? bl.Value[2..] : "") + (bl.Value.Length % 2 == 1 ? "0" : "") + "'", SqlType.VarBinary);
            case DefaultLiteral: return ("DEFAULT", SqlType.Unknown);
            case VariableReference vr:
            {
                int idx = RowVars?.FindIndex(x => x.Equals(vr.Name, StringComparison.OrdinalIgnoreCase)) ?? -1;
                var v = f.Var(vr.Name);
                if (idx >= 0) return ("tsql_getvar(" + idx + ")", v.Type);
                return (Param(v.Value), v.Type);
            }
            case GlobalVariableExpression g: return Global(g.Name);
            case ParenthesisExpression p: { var (x, t) = Expr(p.Expression, scope); return ("(" + x + ")", t); }
            case UnaryExpression u:
            {
                var (x, t) = Expr(u.Expression, scope);
                return (u.UnaryExpressionType switch { UnaryExpressionType.Negative => "-", UnaryExpressionType.BitwiseNot => "~", _ => "+" } + x, t);
            }
            case BinaryExpression b: return Binary(b, scope);
            case CastCall cc: return Convert(cc.Parameter, SqlType.From(cc.DataType, true), null, scope);
            case ConvertCall cv: return Convert(cv.Parameter, SqlType.From(cv.DataType, true), cv.Style, scope);
            case TryCastCall tc: return Convert(tc.Parameter, SqlType.From(tc.DataType, true), null, scope);
            case TryConvertCall tv: return Convert(tv.Parameter, SqlType.From(tv.DataType, true), tv.Style, scope);
            case SearchedCaseExpression sc:
            {
                var sb = new StringBuilder("CASE"); SqlType t = SqlType.Unknown;
                foreach (var w in sc.WhenClauses) { var (x, xt) = Expr(w.ThenExpression, scope); t = SqlType.Wider(t, xt); sb.Append(" WHEN ").Append(Bool(w.WhenExpression, scope)).Append(" THEN ").Append(x); }
                if (sc.ElseExpression != null) { var (x, xt) = Expr(sc.ElseExpression, scope); t = SqlType.Wider(t, xt); sb.Append(" ELSE ").Append(x); }
                return (sb.Append(" END").ToString(), t);
            }
            case SimpleCaseExpression sc:
            {
                var (input, it) = Expr(sc.InputExpression, scope);
                var sb = new StringBuilder("CASE"); SqlType t = SqlType.Unknown;
                foreach (var w in sc.WhenClauses)
                {
                    var (wv, wt) = Expr(w.WhenExpression, scope); var (x, xt) = Expr(w.ThenExpression, scope); t = SqlType.Wider(t, xt);
                    sb.Append(" WHEN ").Append(Compare(input, it, "=", wv, wt)).Append(" THEN ").Append(x);
                }
                if (sc.ElseExpression != null) { var (x, xt) = Expr(sc.ElseExpression, scope); t = SqlType.Wider(t, xt); sb.Append(" ELSE ").Append(x); }
                return (sb.Append(" END").ToString(), t);
            }
            case IIfCall ii:
            {
                var (a, at) = Expr(ii.ThenExpression, scope); var (b, bt) = Expr(ii.ElseExpression, scope);
                return ("CASE WHEN " + Bool(ii.Predicate, scope) + " THEN " + a + " ELSE " + b + " END", SqlType.Wider(at, bt));
            }
            case CoalesceExpression co:
            {
                var xs = co.Expressions.Select(x => Expr(x, scope)).ToList();
                var t = xs.Aggregate(SqlType.Unknown, (acc, x) => SqlType.Wider(acc, x.type));
                return ("coalesce(" + string.Join(", ", xs.Select(x => ConvertTo(x.sql, x.type, t))) + ")", t);
            }
            case NullIfExpression ni:
            {
                var (a, at) = Expr(ni.FirstExpression, scope); var (b, bt) = Expr(ni.SecondExpression, scope);
                return ("nullif(" + a + ", " + ConvertTo(b, bt, at) + ")", at);
            }
            case ScalarSubquery sq when sq.QueryExpression.ForClause is XmlForClause:
            {
                // (SELECT ',' + x FROM ... FOR XML PATH('')): the rows' text joined together
                var (sql, cols) = Query(sq.QueryExpression, new Scope { Parent = scope }, true);
                return ("(SELECT group_concat(\"c0\", '') FROM (" + sql + "))", new SqlType(TK.NVarChar, -1));
            }
            case ScalarSubquery sq:
            {
                var (sql, cols) = Query(sq.QueryExpression, new Scope { Parent = scope });
                return ("(" + sql + ")", cols.Count > 0 ? cols[0].Type : SqlType.Unknown);
            }
            case LeftFunctionCall lf: return Func("left", lf.Parameters, scope, null);
            case RightFunctionCall rf: return Func("right", rf.Parameters, scope, null);
            case ParameterlessCall pc:
                return pc.ParameterlessCallType switch
                {
                    ParameterlessCallType.CurrentTimestamp => ("tsql_getdate()", SqlType.DateTime),
                    ParameterlessCallType.CurrentDate => ("substr(tsql_getdate(), 1, 10) || ' 00:00:00.000'", new SqlType(TK.Date)),
                    _ => (Lit("dbo"), SqlType.NVarChar),
                };
            case FunctionCall { CallTarget: ExpressionCallTarget et } xv when xv.FunctionName.Value.Equals("value", StringComparison.OrdinalIgnoreCase):
                return Expr(et.Expression, scope); // (... FOR XML PATH(''), TYPE).value('.', 'nvarchar(max)')
            case FunctionCall fc: return Func(fc.FunctionName.Value.ToLowerInvariant(), fc.Parameters, scope, fc);
            case IdentityFunctionCall: return ("NULL", SqlType.Int); // SELECT IDENTITY(int, 1, 1) AS x INTO ...: numbered by the new table
            default: throw new SqlError(50000, "Unsupported expression: " + e.GetType().Name);
        }
    }

    (string, SqlType) Global(string name)
    {
        switch (name.ToUpperInvariant())
        {
            case "@@IDENTITY": return (Param(s.LastIdentity), SqlType.Identity);
            case "@@ROWCOUNT": return (Param(s.RowCount), SqlType.Int);
            case "@@ERROR": return (Param(s.LastError), SqlType.Int);
            case "@@TRANCOUNT": return (Param(s.TranCount), SqlType.Int);
            case "@@SPID": return (Param(s.Spid), SqlType.SmallInt);
            case "@@FETCH_STATUS": return (Param(s.FetchStatus), SqlType.Int);
            case "@@VERSION": return (Param("Microsoft SQL Server 2019 (stand-in on SQLite)"), SqlType.NVarChar);
            case "@@SERVERNAME": return (Param(s.ServerName), SqlType.NVarChar);
            case "@@DATEFIRST": return (Param(7), new SqlType(TK.TinyInt));
            case "@@NESTLEVEL": return (Param(f.Level), SqlType.Int);
            case "@@MAX_PRECISION": return (Param(38), new SqlType(TK.TinyInt));
            default: throw new SqlError(137, $"Unsupported global variable {name}.");
        }
    }

    (string, SqlType) Convert(ScalarExpression p, SqlType to, ScalarExpression style, Scope scope)
    {
        var (x, t) = Expr(p, scope);
        var st = style != null ? Expr(style, scope).sql : "NULL";
        return ("tsql_convert(" + x + ", " + Lit(to.Decl()) + ", " + st + ", " + Lit(t.Decl()) + ")", to);
    }

    /// <summary>Converts an expression of type <paramref name="from"/> into <paramref name="to"/>'s storage form where they differ in kind.</summary>
    public static string ConvertTo(string sql, SqlType from, SqlType to)
    {
        if (to == null || to.Kind == TK.Unknown || sql == "NULL" || sql == "DEFAULT") return sql;
        if (from.Kind == to.Kind && !to.IsString && to.Kind != TK.Decimal) return sql;
        if (to.IsString && from.IsString) return sql;
        if (to.IsInteger && to.Kind != TK.Bit && from.IsInteger && from.Kind != TK.Bit) return sql;
        if ((to.Kind is TK.Float or TK.Real) && from.IsNumeric) return sql;
        if (to.Kind == TK.Decimal && from.IsInteger && from.Kind != TK.Bit) return sql;
        return "tsql_convert(" + sql + ", " + Lit(to.Decl()) + ", NULL, " + Lit(from.Decl()) + ")";
    }

    (string, SqlType) Binary(BinaryExpression b, Scope scope)
    {
        var (l, lt) = Expr(b.FirstExpression, scope);
        var (r, rt) = Expr(b.SecondExpression, scope);
        return Arith(b.BinaryExpressionType, l, lt, r, rt);
    }

    static (string sql, SqlType type) Arith(BinaryExpressionType op, string l, SqlType lt, string r, SqlType rt)
    {
        switch (op)
        {
            case BinaryExpressionType.Add:
                if (lt.IsString && rt.IsString || lt.IsString && rt.Kind == TK.Unknown || rt.IsString && lt.Kind == TK.Unknown)
                    return ("(" + l + " || " + r + ")", SqlType.Wider(lt, rt) is var w && w.IsString ? new SqlType(w.Kind, lt.Length < 0 || rt.Length < 0 ? -1 : Math.Min(8000, lt.Length + rt.Length)) : SqlType.VarChar);
                if (lt.IsDate && !rt.IsDate) return ("tsql_dateadd('day', " + r + ", " + l + ")", lt);
                if (rt.IsDate && !lt.IsDate) return ("tsql_dateadd('day', " + l + ", " + r + ")", rt);
                if (lt.Kind == TK.Unknown || rt.Kind == TK.Unknown || lt.IsString || rt.IsString)
                    return ("tsql_add(" + l + ", " + r + ")", SqlType.Wider(lt, rt));
                return ("(" + l + " + " + r + ")", NumType(op, lt, rt));
            case BinaryExpressionType.Subtract:
                if (lt.IsDate && rt.IsDate) return ("tsql_dateadd('millisecond', tsql_datediff('millisecond', " + r + ", " + l + "), '1900-01-01 00:00:00.000')", SqlType.DateTime);
                if (lt.IsDate) return ("tsql_dateadd('day', -(" + r + "), " + l + ")", lt);
                return ("(" + N(l, lt) + " - " + N(r, rt) + ")", NumType(op, lt, rt));
            case BinaryExpressionType.Multiply: return ("(" + N(l, lt) + " * " + N(r, rt) + ")", NumType(op, lt, rt));
            case BinaryExpressionType.Divide:
            {
                var t = NumType(op, lt, rt);
                var ll = t.IsInteger ? N(l, lt) : "CAST(" + l + " AS REAL)";
                return ("(" + ll + " / " + N(r, rt) + ")", t);
            }
            case BinaryExpressionType.Modulo: return ("(" + N(l, lt) + " % " + N(r, rt) + ")", NumType(op, lt, rt));
            case BinaryExpressionType.BitwiseAnd: return ("(" + l + " & " + r + ")", SqlType.Wider(lt, rt));
            case BinaryExpressionType.BitwiseOr: return ("(" + l + " | " + r + ")", SqlType.Wider(lt, rt));
            case BinaryExpressionType.BitwiseXor: return ("((" + l + " | " + r + ") - (" + l + " & " + r + "))", SqlType.Wider(lt, rt));
            default: throw new SqlError(50000, "Unsupported operator " + op);
        }
    }

    /// <summary>A string operand of arithmetic is converted to a number first (SQL Server converts to the numeric side's type).</summary>
    static string N(string sql, SqlType t) => t.IsString ? "tsql_num(" + sql + ")" : t.IsDate ? "CAST(julianday(" + sql + ") - 2415020.5 AS REAL)" : sql;

    static SqlType NumType(BinaryExpressionType op, SqlType a, SqlType b)
    {
        if (a.IsString && !b.IsString) a = b; if (b.IsString && !a.IsString) b = a;
        if (a.Kind == TK.Unknown) return b; if (b.Kind == TK.Unknown) return a;
        if (a.Kind is TK.Float or TK.Real || b.Kind is TK.Float or TK.Real) return SqlType.Float;
        bool dec(SqlType t) => t.Kind is TK.Decimal or TK.Money;
        if (dec(a) || dec(b))
        {
            byte sa = dec(a) ? a.Scale : (byte)0, sb = dec(b) ? b.Scale : (byte)0;
            byte scale = op switch
            {
                BinaryExpressionType.Multiply => (byte)Math.Min(12, sa + sb),
                BinaryExpressionType.Divide => (byte)Math.Max(6, Math.Min(12, sa + (dec(b) ? b.Precision : 10) + 1)),
                _ => Math.Max(sa, sb),
            };
            return new SqlType(TK.Decimal, 0, 38, scale);
        }
        if (a.Kind == TK.Bit && b.Kind == TK.Bit) return SqlType.Int;
        return SqlType.Wider(a, b).Kind == TK.Bit ? SqlType.Int : SqlType.Wider(a, b);
    }

    (string, SqlType) Compound(AssignmentKind k, string cur, SqlType ct, string val, SqlType vt) => k switch
    {
        AssignmentKind.AddEquals => Arith(BinaryExpressionType.Add, cur, ct, val, vt),
        AssignmentKind.SubtractEquals => Arith(BinaryExpressionType.Subtract, cur, ct, val, vt),
        AssignmentKind.MultiplyEquals => Arith(BinaryExpressionType.Multiply, cur, ct, val, vt),
        AssignmentKind.DivideEquals => Arith(BinaryExpressionType.Divide, cur, ct, val, vt),
        AssignmentKind.ModEquals => Arith(BinaryExpressionType.Modulo, cur, ct, val, vt),
        _ => (val, vt),
    };

    public (string sql, SqlType type) Compound(AssignmentKind k, string cur, SqlType ct, ScalarExpression e, Scope scope)
    {
        var (v, vt) = Expr(e, scope);
        return Compound(k, cur, ct, v, vt);
    }

    // ---- functions ---------------------------------------------------------------------------------

    static string DatePartName(ScalarExpression e) => e switch
    {
        ColumnReferenceExpression c => c.MultiPartIdentifier.Identifiers[^1].Value,
        IdentifierLiteral i => i.Value,
        StringLiteral s => s.Value,
        _ => throw new SqlError(155, "Invalid date part"),
    };

    (string, SqlType) Func(string name, IList<ScalarExpression> ps, Scope scope, FunctionCall fc)
    {
        List<(string sql, SqlType type)> A() => ps.Select(p => Expr(p, scope)).ToList();
        string Call(string fn, List<(string sql, SqlType type)> a) => fn + "(" + string.Join(", ", a.Select(x => x.sql)) + ")";
        void Opt(List<(string sql, SqlType type)> a, int n) { while (a.Count < n) a.Add(("NULL", SqlType.Unknown)); }
        if (fc?.OverClause != null) return Window(name, ps, scope, fc);
        if (fc?.CallTarget != null && fc.CallTarget is MultiPartIdentifierCallTarget mt && mt.MultiPartIdentifier.Identifiers[^1].Value.Equals("dbo", StringComparison.OrdinalIgnoreCase) == false)
            throw new SqlError(4121, $"Cannot find either column or the user-defined function \"{name}\".");
        string distinct = fc?.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "";
        switch (name)
        {
            case "isnull":
            {
                var a = A();
                var t = a[0].type.Kind == TK.Unknown ? a[1].type : a[0].type;
                return ("ifnull(" + a[0].sql + ", " + ConvertTo(a[1].sql, a[1].type, t) + ")", t);
            }
            case "getdate": case "sysdatetime": return ("tsql_getdate()", SqlType.DateTime);
            case "getutcdate": case "sysutcdatetime": return ("tsql_getutcdate()", SqlType.DateTime);
            case "dateadd":
            {
                var (n, _) = Expr(ps[1], scope); var (d, dt) = Expr(ps[2], scope);
                return ("tsql_dateadd(" + Lit(DatePartName(ps[0])) + ", " + n + ", " + d + ")", dt.IsDate ? dt : SqlType.DateTime);
            }
            case "datediff": return ("tsql_datediff(" + Lit(DatePartName(ps[0])) + ", " + Expr(ps[1], scope).sql + ", " + Expr(ps[2], scope).sql + ")", SqlType.Int);
            case "datepart": return ("tsql_datepart(" + Lit(DatePartName(ps[0])) + ", " + Expr(ps[1], scope).sql + ")", SqlType.Int);
            case "datename": return ("tsql_datename(" + Lit(DatePartName(ps[0])) + ", " + Expr(ps[1], scope).sql + ")", SqlType.NVarChar);
            case "day": case "month": case "year": return ("tsql_datepart(" + Lit(name) + ", " + Expr(ps[0], scope).sql + ")", SqlType.Int);
            case "eomonth": return ("tsql_eomonth(" + Expr(ps[0], scope).sql + ")", new SqlType(TK.Date));
            case "datefromparts": return (Call("tsql_datefromparts", A()), new SqlType(TK.Date));
            case "isdate": return (Call("tsql_isdate", A()), SqlType.Int);
            case "len": { var a = A(); Txt(a); return (Call("tsql_len", a), SqlType.Int); }
            case "datalength": { var a = A(); return ("tsql_datalength(" + a[0].sql + ", " + (a[0].type.IsUnicode ? 1 : 0) + ")", SqlType.Int); }
            case "space": return (Call("tsql_space", A()), SqlType.VarChar);
            case "replicate": { var a = A(); return (Call("tsql_replicate", a), new SqlType(a[0].type.IsUnicode ? TK.NVarChar : TK.VarChar, -1)); }
            case "charindex": { var a = A(); Txt(a); Opt(a, 3); return (Call("tsql_charindex", a), SqlType.Int); }
            case "patindex": return (Call("tsql_patindex", A()), SqlType.Int);
            case "substring": { var a = A(); Txt(a); return (Call("tsql_substring", a), a[0].type.IsString || a[0].type.IsBinary ? a[0].type : SqlType.VarChar); }
            case "left": case "right": case "ltrim": case "rtrim": case "trim": case "upper": case "lower": case "reverse": case "replace": case "stuff":
            {
                var a = A(); Txt(a);
                return (Call("tsql_" + name, a), a[0].type.IsString ? a[0].type : SqlType.VarChar);
            }
            case "concat": return (Call("tsql_concat", A()), new SqlType(TK.NVarChar, -1));
            case "quotename": return (Call("tsql_quotename", A()), SqlType.NVarChar);
            case "char": case "nchar": return ("tsql_char(" + Expr(ps[0], scope).sql + ")", new SqlType(TK.Char, 1));
            case "ascii": case "unicode": return ("tsql_ascii(" + Expr(ps[0], scope).sql + ")", SqlType.Int);
            case "str": { var a = A(); Opt(a, 3); return (Call("tsql_str", a), SqlType.VarChar); }
            case "format": return (Call("tsql_format", A()), SqlType.NVarChar);
            case "isnumeric": return (Call("tsql_isnumeric", A()), SqlType.Int);
            case "newid": return ("tsql_newid()", new SqlType(TK.Guid));
            case "round": { var a = A(); Opt(a, 3); return (Call("tsql_round", a), a[0].type); }
            case "abs": { var a = A(); return ("abs(" + a[0].sql + ")", a[0].type); }
            case "floor": case "ceiling": { var a = A(); return (Call("tsql_" + name, a), a[0].type); }
            case "power": { var a = A(); return (Call("tsql_power", a), a[0].type.IsInteger ? a[0].type : SqlType.Float); }
            case "sqrt": case "log": return (Call("tsql_" + name, A()), SqlType.Float);
            case "sign": return (Call("tsql_sign", A()), SqlType.Int);
            case "rand": return ("tsql_rand()", SqlType.Float);
            case "pi": return ("3.14159265358979", SqlType.Float);
            case "count": case "count_big":
                return ((ps.Count == 1 && ps[0] is ColumnReferenceExpression { ColumnType: ColumnType.Wildcard }) ? "count(*)" : "count(" + distinct + Expr(ps[0], scope).sql + ")",
                    name == "count" ? SqlType.Int : SqlType.BigInt);
            case "sum": case "min": case "max":
            {
                var (x, t) = Expr(ps[0], scope);
                var ft = name == "sum" && t.Kind is TK.TinyInt or TK.SmallInt or TK.Bit ? SqlType.Int
                    : name == "sum" && t.Kind == TK.Decimal ? new SqlType(TK.Decimal, 0, 38, t.Scale) : t;
                if (name == "sum" && t.IsString) x = "tsql_num(" + x + ")";
                return ((name == "min" || name == "max") && t.IsString ? name + "(" + distinct + x + " COLLATE TSQL)" : name + "(" + distinct + x + ")", ft);
            }
            case "avg":
            {
                var (x, t) = Expr(ps[0], scope);
                if (t.IsInteger) return ("CAST(avg(" + distinct + x + ") AS INTEGER)", t.Kind == TK.Bit ? SqlType.Int : t);
                return ("avg(" + distinct + x + ")", t.Kind == TK.Decimal ? new SqlType(TK.Decimal, 0, 38, (byte)Math.Max((int)t.Scale, 6)) : t.Kind == TK.Unknown ? SqlType.Float : t);
            }
            case "stdev": return ("NULL", SqlType.Float);
            case "string_agg": { var a = A(); return ("group_concat(" + a[0].sql + ", " + a[1].sql + (fc?.WithinGroupClause?.OrderByClause is { } wg ? OrderBy(wg, scope, false) : "") + ")", new SqlType(TK.NVarChar, -1)); }
            case "object_id":
                return ("(SELECT \"__o\".id FROM sysobjects AS \"__o\" WHERE \"__o\".name = tsql_objname(" + Expr(ps[0], scope).sql + ") COLLATE TSQL)", SqlType.Int);
            case "object_name":
                return ("(SELECT \"__o\".name FROM sysobjects AS \"__o\" WHERE \"__o\".id = " + Expr(ps[0], scope).sql + ")", SqlType.NVarChar);
            case "objectproperty":
            {
                var id = Expr(ps[0], scope).sql; var prop = Expr(ps[1], scope).sql;
                return ("(SELECT CASE lower(" + prop + ") WHEN 'isprocedure' THEN \"__o\".xtype = 'P' WHEN 'isusertable' THEN \"__o\".xtype = 'U' WHEN 'isview' THEN \"__o\".xtype = 'V' " +
                        "WHEN 'istable' THEN \"__o\".xtype = 'U' ELSE 0 END FROM sysobjects AS \"__o\" WHERE \"__o\".id = " + id + ")", SqlType.Int);
            }
            case "col_length":
            {
                var a = A();
                return ("(SELECT tsql_typelen(type) * (CASE WHEN lower(type) LIKE 'n%' THEN 2 ELSE 1 END) FROM pragma_table_info(tsql_objname(" + a[0].sql + ")) WHERE name = " + a[1].sql + " COLLATE TSQL)", SqlType.SmallInt);
            }
            case "db_name": UsesDatabases |= ps.Count > 0; return (ps.Count == 0 ? "tsql_dbname()" : "(SELECT \"__d\".name FROM sysdatabases AS \"__d\" WHERE \"__d\".dbid = " + Expr(ps[0], scope).sql + ")", SqlType.NVarChar);
            case "db_id": UsesDatabases = true; return (ps.Count == 0 ? "(SELECT \"__d\".dbid FROM sysdatabases AS \"__d\" WHERE \"__d\".name = tsql_dbname())" : "(SELECT \"__d\".dbid FROM sysdatabases AS \"__d\" WHERE \"__d\".name = " + Expr(ps[0], scope).sql + " COLLATE TSQL)", SqlType.SmallInt);
            case "user_name": case "suser_name": case "suser_sname": case "current_user": case "system_user": return (Lit(s.User), SqlType.NVarChar);
            case "host_name": return (Lit(Environment.MachineName), SqlType.NVarChar);
            case "app_name": return (Lit(""), SqlType.NVarChar);
            case "scope_identity": return (Param(s.LastIdentity), SqlType.Identity);
            case "ident_current":
                return ("(SELECT \"__s\".seq FROM sqlite_sequence AS \"__s\" WHERE \"__s\".name = tsql_objname(" + Expr(ps[0], scope).sql + ") COLLATE TSQL)", SqlType.Identity);
            case "error_message": return (Param(f.CaughtError?.Message), SqlType.NVarChar);
            case "error_number": return (Param(f.CaughtError?.Number), SqlType.Int);
            case "error_severity": return (Param(f.CaughtError == null ? null : (object)(int)f.CaughtError.Class), SqlType.Int);
            case "error_state": return (Param(f.CaughtError == null ? null : (object)(int)f.CaughtError.State), SqlType.Int);
            case "error_line": return (Param(f.CaughtError?.Line), SqlType.Int);
            case "error_procedure": return (Param(f.CaughtError?.Proc), SqlType.NVarChar);
            case "choose":
            {
                var a = A();
                var sb = new StringBuilder("CASE " + a[0].sql);
                for (int i = 1; i < a.Count; i++) sb.Append(" WHEN ").Append(i).Append(" THEN ").Append(a[i].sql);
                return (sb.Append(" END").ToString(), a.Count > 1 ? a[1].type : SqlType.Unknown);
            }
            default: throw new SqlError(195, $"'{name}' is not a recognized built-in function name.");
        }
    }

    /// <summary>A date handed to a string function is first written as text, as SQL Server converts it (style 0).</summary>
    static void Txt(List<(string sql, SqlType type)> a)
    {
        for (int i = 0; i < a.Count; i++)
            if (a[i].type.IsDate) a[i] = (ConvertTo(a[i].sql, a[i].type, SqlType.VarChar), SqlType.VarChar);
    }

    (string, SqlType) Window(string name, IList<ScalarExpression> ps, Scope scope, FunctionCall fc)
    {
        var o = fc.OverClause;
        var parts = new List<string>();
        if (o.Partitions.Count > 0) parts.Add("PARTITION BY " + string.Join(", ", o.Partitions.Select(p => Expr(p, scope).sql)));
        if (o.OrderByClause != null) parts.Add(OrderBy(o.OrderByClause, new Scope { Parent = scope, Srcs = { } }, false).Trim());
        var over = " OVER (" + string.Join(" ", parts) + ")";
        switch (name)
        {
            case "row_number": case "rank": case "dense_rank": return (name + "()" + over, SqlType.BigInt);
            case "ntile": return ("ntile(" + Expr(ps[0], scope).sql + ")" + over, SqlType.BigInt);
            default:
            {
                var fcNo = new FunctionCall { FunctionName = fc.FunctionName, UniqueRowFilter = fc.UniqueRowFilter };
                foreach (var p in ps) fcNo.Parameters.Add(p);
                var (sql, t) = Func(name, ps, scope, fcNo);
                return (sql + over, t);
            }
        }
    }

    // ---- predicates --------------------------------------------------------------------------------

    public string Bool(BooleanExpression b, Scope scope)
    {
        switch (b)
        {
            case BooleanBinaryExpression bb:
                return "(" + Bool(bb.FirstExpression, scope) + (bb.BinaryExpressionType == BooleanBinaryExpressionType.And ? " AND " : " OR ") + Bool(bb.SecondExpression, scope) + ")";
            case BooleanNotExpression n: return "NOT (" + Bool(n.Expression, scope) + ")";
            case BooleanParenthesisExpression p: return "(" + Bool(p.Expression, scope) + ")";
            case BooleanIsNullExpression isn: return Expr(isn.Expression, scope).sql + (isn.IsNot ? " IS NOT NULL" : " IS NULL");
            case BooleanComparisonExpression c:
            {
                var (l, lt) = Expr(c.FirstExpression, scope); var (r, rt) = Expr(c.SecondExpression, scope);
                string op = c.ComparisonType switch
                {
                    BooleanComparisonType.Equals => "=", BooleanComparisonType.GreaterThan => ">", BooleanComparisonType.LessThan => "<",
                    BooleanComparisonType.GreaterThanOrEqualTo => ">=", BooleanComparisonType.LessThanOrEqualTo => "<=",
                    BooleanComparisonType.NotLessThan => ">=", BooleanComparisonType.NotGreaterThan => "<=", _ => "<>",
                };
                return Compare(l, lt, op, r, rt);
            }
            case LikePredicate lp:
            {
                var (l, _) = Expr(lp.FirstExpression, scope); var (r, _) = Expr(lp.SecondExpression, scope);
                var esc = lp.EscapeExpression != null ? " ESCAPE " + Expr(lp.EscapeExpression, scope).sql : "";
                return l + (lp.NotDefined ? " NOT LIKE " : " LIKE ") + r + esc;
            }
            case InPredicate ip:
            {
                var (x, xt) = Expr(ip.Expression, scope);
                string list;
                if (ip.Subquery != null) list = Query(ip.Subquery.QueryExpression, new Scope { Parent = scope }).sql;
                else list = string.Join(", ", ip.Values.Select(v => { var (vs, vt) = Expr(v, scope); return Side(vs, vt, xt); }));
                return Side(x, xt, null) + (xt.IsString || xt.Kind == TK.Unknown ? " COLLATE TSQL" : "") + (ip.NotDefined ? " NOT IN (" : " IN (") + list + ")";
            }
            case ExistsPredicate ep: return "EXISTS (" + Query(ep.Subquery.QueryExpression, new Scope { Parent = scope }).sql + ")";
            case BooleanTernaryExpression bt:
            {
                var (x, xt) = Expr(bt.FirstExpression, scope); var (lo, lot) = Expr(bt.SecondExpression, scope); var (hi, hit) = Expr(bt.ThirdExpression, scope);
                var t = SqlType.Wider(xt, SqlType.Wider(lot, hit));
                string coll = t.IsString ? " COLLATE TSQL" : "";
                return Side(x, xt, t) + coll + (bt.TernaryExpressionType == BooleanTernaryExpressionType.NotBetween ? " NOT BETWEEN " : " BETWEEN ")
                    + Side(lo, lot, t) + " AND " + Side(hi, hit, t);
            }
            default: throw new SqlError(50000, "Unsupported predicate: " + b.GetType().Name);
        }
    }

    /// <summary>One side of a comparison, converted to the other side's kind as SQL Server's implicit conversion does.</summary>
    static string Side(string sql, SqlType t, SqlType other)
    {
        if (other == null) return sql;
        if (other.IsDate && !t.IsDate && t.Kind != TK.Unknown) return "tsql_dt(" + sql + ")";
        if (other.IsDate && t.Kind == TK.Unknown && sql != "NULL") return "tsql_dt(" + sql + ")";
        if (other.IsNumeric && t.IsString) return "tsql_num(" + sql + ")";
        if (other.Kind == TK.Guid && t.IsString) return "upper(" + sql + ")";
        return sql;
    }

    public static string Compare(string l, SqlType lt, string op, string r, SqlType rt)
    {
        var t = SqlType.Wider(lt, rt);
        string coll = (lt.IsString || lt.Kind == TK.Unknown) && (rt.IsString || rt.Kind == TK.Unknown) ? " COLLATE TSQL" : "";
        return Side(l, lt, rt) + coll + " " + op + " " + Side(r, rt, lt);
    }
}
