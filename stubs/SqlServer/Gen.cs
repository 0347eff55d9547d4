// Stand-in for Microsoft SQL Server (see Program.cs): translates parsed T-SQL expressions and
// queries to SQLite, binding variables as parameters, and infers SQL Server result types.
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

sealed class TsqlError : Exception { public int Number; public TsqlError(int n, string m) : base(m) { Number = n; } }

sealed class G
{
    readonly Session s; readonly Frame f; public readonly Dictionary<string, object> P = new();
    public IEnumerable<TableReference> Scope;   // the tables whose columns a condition being translated sees
    public G(Session s, Frame f) { this.s = s; this.f = f; }
    public const string Now = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')";

    public string Bind(object v) { var n = "@p" + P.Count; P[n] = Sqlite.Store(v); return n; }
    public static string Q(string id) => "\"" + id.Replace("\"", "\"\"") + "\"";
    public static string Name(SchemaObjectName so) => so.BaseIdentifier.Value;
    public string T(SchemaObjectName so) => Q(Name(so));
    public static SqlT TypeRef(DataTypeReference d)
    {
        if (d is SqlDataTypeReference sd)
        {
            var ps = sd.Parameters.Select(p => p is MaxLiteral ? "max" : p.Value).ToList();
            return SqlT.Parse(sd.SqlDataTypeOption.ToString().ToLowerInvariant() + (ps.Count > 0 ? "_" + string.Join("_", ps) : ""));
        }
        var n = d.Name.BaseIdentifier.Value.ToLowerInvariant();
        return n switch { "sysname" => SqlT.Of("nvarchar", 128), "memo" => SqlT.Of("ntext", -1), _ => SqlT.Parse(n) };
    }

    // ---------- expressions ----------
    public string E(ScalarExpression e) => e switch
    {
        ColumnReferenceExpression c => Col(c),
        VariableReference v => Bind(s.Var(f, v.Name).V),
        GlobalVariableExpression gv => Bind(s.Global(gv.Name)),
        StringLiteral l => "'" + l.Value.Replace("'", "''") + "'",
        NullLiteral => "NULL",
        BinaryLiteral b => "X'" + b.Value.Substring(2) + (b.Value.Length % 2 == 1 ? "0" : "") + "'",
        Literal l => l.Value,
        UnaryExpression u => (u.UnaryExpressionType == UnaryExpressionType.Negative ? "-" : u.UnaryExpressionType == UnaryExpressionType.BitwiseNot ? "~" : "") + E(u.Expression),
        BinaryExpression b => b.BinaryExpressionType == BinaryExpressionType.Add ? $"tadd({E(b.FirstExpression)},{E(b.SecondExpression)})"
            : b.BinaryExpressionType == BinaryExpressionType.Divide ? $"tdiv({E(b.FirstExpression)},{E(b.SecondExpression)})"
            : $"({E(b.FirstExpression)} {Op(b.BinaryExpressionType)} {E(b.SecondExpression)})",
        ParenthesisExpression p => "(" + E(p.Expression) + ")",
        FunctionCall fc => Fn(fc),
        CastCall c => Cast(E(c.Parameter), TypeRef(c.DataType), null),
        TryCastCall c => Cast(E(c.Parameter), TypeRef(c.DataType), null),
        ConvertCall c => Cast(E(c.Parameter), TypeRef(c.DataType), c.Style),
        TryConvertCall c => Cast(E(c.Parameter), TypeRef(c.DataType), c.Style),
        SearchedCaseExpression c => "CASE" + string.Concat(c.WhenClauses.Select(w => $" WHEN {B(w.WhenExpression)} THEN {E(w.ThenExpression)}")) + (c.ElseExpression != null ? " ELSE " + E(c.ElseExpression) : "") + " END",
        SimpleCaseExpression c => "CASE " + E(c.InputExpression) + string.Concat(c.WhenClauses.Select(w => $" WHEN {E(w.WhenExpression)} THEN {E(w.ThenExpression)}")) + (c.ElseExpression != null ? " ELSE " + E(c.ElseExpression) : "") + " END",
        CoalesceExpression c => "coalesce(" + string.Join(",", c.Expressions.Select(E)) + ")",
        NullIfExpression n => $"nullif({E(n.FirstExpression)},{E(n.SecondExpression)})",
        IIfCall i => $"CASE WHEN {B(i.Predicate)} THEN {E(i.ThenExpression)} ELSE {E(i.ElseExpression)} END",
        ScalarSubquery sq => "(" + Query(sq.QueryExpression) + ")",
        ParameterlessCall pc => pc.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? Now : "'sa'",
        LeftFunctionCall l => $"substr({E(l.Parameters[0])},1,{E(l.Parameters[1])})",
        RightFunctionCall r => $"tright({E(r.Parameters[0])},{E(r.Parameters[1])})",
        _ => throw new TsqlError(102, "Unsupported expression: " + e.GetType().Name)
    };
    static string Op(BinaryExpressionType t) => t switch
    {
        BinaryExpressionType.Subtract => "-", BinaryExpressionType.Multiply => "*", BinaryExpressionType.Divide => "/",
        BinaryExpressionType.Modulo => "%", BinaryExpressionType.BitwiseAnd => "&", BinaryExpressionType.BitwiseOr => "|", _ => "+"
    };

    string Col(ColumnReferenceExpression c)
    {
        var ids = c.MultiPartIdentifier?.Identifiers;
        if (c.ColumnType == ColumnType.Wildcard) return ids == null || ids.Count == 0 ? "*" : Q(ids[^1].Value) + ".*";
        if (ids == null) throw new TsqlError(207, "Unsupported column reference");
        if (ids.Count >= 2 && !(ids[^2].Value.Equals("inserted", StringComparison.OrdinalIgnoreCase) || ids[^2].Value.Equals("deleted", StringComparison.OrdinalIgnoreCase)))
            return Q(ids[^2].Value) + "." + Q(ids[^1].Value);
        return Q(ids[^1].Value);
    }

    string Cast(string a, SqlT t, ScalarExpression style) => t.Kind switch
    {
        "int" => $"CAST(tnum({a}) AS INTEGER)",
        "bit" => $"(CAST(tnum({a}) AS INTEGER) <> 0)",
        "float" => $"CAST(tnum({a}) AS REAL)",
        "dec" or "money" => $"round(CAST(tnum({a}) AS REAL),{(t.Kind == "money" ? 4 : t.S)})",
        "date" => $"tdate({a})",
        "bin" => $"CAST({a} AS BLOB)",
        _ => style != null ? $"tfmt({a},{E(style)},{t.L})" : $"tfmt({a},0,{t.L})"
    };

    string Part(ScalarExpression e) => "'" + (e is ColumnReferenceExpression c ? c.MultiPartIdentifier.Identifiers[^1].Value : e is StringLiteral l ? l.Value : "day").ToLowerInvariant() + "'";

    string Fn(FunctionCall fc)
    {
        // A schema-qualified call such as dbo.f(1) always raises error 4121 here, whereas SQL
        // Server runs the user-defined function when one exists.
        if (fc.CallTarget != null) throw new TsqlError(4121, "Cannot find the function " + fc.FunctionName.Value);
        var n = fc.FunctionName.Value.ToUpperInvariant(); var a = fc.Parameters; string A(int i) => E(a[i]);
        string Args() => string.Join(",", a.Select(E));
        // Some names give fixed values here. USER_NAME, SUSER_SNAME, SUSER_NAME, HOST_NAME and
        // APP_NAME always give 'sa', and ERROR_SEVERITY, ERROR_STATE and ERROR_LINE always give
        // 16, 1 and 1, where SQL Server reports the real login, host, application and caught
        // error. DATALENGTH counts the UTF-8 bytes of text, so N'abc' gives 3 rather than SQL
        // Server's 6. ROUND with any third argument truncates, even when that argument is 0, which
        // SQL Server treats as rounding. STR adds no left padding, where SQL Server pads to 10
        // characters by default.
        string r = n switch
        {
            "GETDATE" or "SYSDATETIME" or "CURRENT_TIMESTAMP" => Now,
            "GETUTCDATE" or "SYSUTCDATETIME" => "strftime('%Y-%m-%d %H:%M:%f','now')",
            "ISNULL" => $"ifnull({A(0)},{A(1)})",
            "LEN" => $"length(rtrim({A(0)}))",
            "DATALENGTH" => $"length(CAST({A(0)} AS BLOB))",
            "SUBSTRING" => $"substr({A(0)},{A(1)},{A(2)})",
            "CHARINDEX" => $"tcharindex({A(0)},{A(1)},{(a.Count > 2 ? A(2) : "1")})",
            "SCOPE_IDENTITY" => Bind(s.LastIdentity),
            "IDENT_CURRENT" => $"(SELECT seq FROM sqlite_sequence WHERE name = trim({A(0)},'[]'))",
            "OBJECT_ID" => Bind(s.ObjectId(a[0] is StringLiteral sl ? sl.Value : SqlT.Str(s.Eval(a[0], f).v))),
            "DATEADD" => $"tdateadd({Part(a[0])},{A(1)},{A(2)})",
            "DATEDIFF" => $"tdatediff({Part(a[0])},{A(1)},{A(2)})",
            "DATEPART" => $"tdatepart({Part(a[0])},{A(1)})",
            "YEAR" or "MONTH" or "DAY" => $"tdatepart('{n.ToLowerInvariant()}',{A(0)})",
            "NEWID" => "tnewid()",
            "COUNT" or "COUNT_BIG" => "count(" + (fc.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "") + (a.Count == 0 || a[0] is ColumnReferenceExpression { ColumnType: ColumnType.Wildcard } ? "*" : A(0)) + ")",
            "SUM" or "AVG" or "MIN" or "MAX" => n.ToLowerInvariant() + "(" + (fc.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "") + A(0) + ")",
            "ROUND" => a.Count > 2 ? $"ttrunc({A(0)},{A(1)})" : $"round({A(0)},{A(1)})",
            "FLOOR" => $"tfloor({A(0)})", "CEILING" => $"-tfloor(-({A(0)}))",
            "REPLICATE" => $"trepl({A(0)},{A(1)})", "SPACE" => $"trepl(' ',{A(0)})",
            "CONCAT" => "tconcat(" + Args() + ")",
            "ISNUMERIC" => $"tisnumeric({A(0)})",
            "TRIM" => $"trim({A(0)})",
            "STR" => $"tfmt(round({A(0)},{(a.Count > 2 ? A(2) : "0")}),0,0)",
            "USER_NAME" or "SUSER_SNAME" or "SUSER_NAME" or "HOST_NAME" or "APP_NAME" => "'sa'",
            "DB_NAME" => Bind(s.Database),
            "ERROR_MESSAGE" => Bind(s.LastError?.Message), "ERROR_NUMBER" => Bind(s.LastError?.Number),
            "ERROR_SEVERITY" => "16", "ERROR_STATE" => "1", "ERROR_LINE" => "1", "ERROR_PROCEDURE" => Bind(s.CurrentProc),
            _ => n.ToLowerInvariant() + "(" + Args() + ")"
        };
        if (fc.OverClause != null)
        {
            var parts = new List<string>();
            if (fc.OverClause.Partitions.Count > 0) parts.Add("PARTITION BY " + string.Join(",", fc.OverClause.Partitions.Select(E)));
            if (fc.OverClause.OrderByClause != null) parts.Add(OrderBy(fc.OverClause.OrderByClause).Trim());
            r += " OVER (" + string.Join(" ", parts) + ")";
        }
        return r;
    }

    // ---------- predicates ----------
    public string B(BooleanExpression b) => b switch
    {
        BooleanComparisonExpression c => Operands(o => $"({o[0]} {Cmp(c.ComparisonType)} {o[1]})", c.FirstExpression, c.SecondExpression),
        BooleanBinaryExpression bb => $"({B(bb.FirstExpression)} {(bb.BinaryExpressionType == BooleanBinaryExpressionType.And ? "AND" : "OR")} {B(bb.SecondExpression)})",
        BooleanNotExpression n => $"(NOT {B(n.Expression)})",
        BooleanParenthesisExpression p => "(" + B(p.Expression) + ")",
        BooleanIsNullExpression n => $"({E(n.Expression)} IS {(n.IsNot ? "NOT " : "")}NULL)",
        LikePredicate l => $"({E(l.FirstExpression)} {(l.NotDefined ? "NOT " : "")}LIKE {E(l.SecondExpression)}{(l.EscapeExpression != null ? " ESCAPE " + E(l.EscapeExpression) : "")})",
        InPredicate i => Operands(o => $"({o[0]} {(i.NotDefined ? "NOT " : "")}IN ({(i.Subquery != null ? Query(i.Subquery.QueryExpression) : string.Join(",", o.Skip(1)))}))", i.Values.Prepend(i.Expression).ToArray()),
        ExistsPredicate x => $"EXISTS ({Query(x.Subquery.QueryExpression)})",
        BooleanTernaryExpression t => Operands(o => $"({o[0]} {(t.TernaryExpressionType == BooleanTernaryExpressionType.NotBetween ? "NOT " : "")}BETWEEN {o[1]} AND {o[2]})", t.FirstExpression, t.SecondExpression, t.ThirdExpression),
        _ => throw new TsqlError(102, "Unsupported condition: " + b.GetType().Name)
    };
    // A predicate over compared operands; a string meeting a datetime is read as one, as SQL Server
    // converts it (datetimes are stored as text).
    string Operands(Func<string[], string> sql, params ScalarExpression[] es)
    {
        var ts = es.Select(e => TypeOf(e, Scope)).ToList();
        return sql(es.Select((e, i) => ts[i] is { IsStr: true } && ts.Any(t => t?.Kind == "date") ? $"tdate({E(e)})" : E(e)).ToArray());
    }
    static string Cmp(BooleanComparisonType t) => t switch
    {
        BooleanComparisonType.Equals => "=", BooleanComparisonType.GreaterThan => ">", BooleanComparisonType.LessThan => "<",
        BooleanComparisonType.GreaterThanOrEqualTo or BooleanComparisonType.NotLessThan => ">=",
        BooleanComparisonType.LessThanOrEqualTo or BooleanComparisonType.NotGreaterThan => "<=", _ => "<>"
    };

    // ---------- queries ----------
    public string Query(QueryExpression q)
    {
        string core = q switch
        {
            QuerySpecification sp => Spec(sp),
            BinaryQueryExpression b => Member(b.FirstQueryExpression) + (b.BinaryQueryExpressionType switch
            { BinaryQueryExpressionType.Union => b.All ? " UNION ALL " : " UNION ", BinaryQueryExpressionType.Except => " EXCEPT ", _ => " INTERSECT " }) + Member(b.SecondQueryExpression),
            QueryParenthesisExpression p => "SELECT * FROM (" + Query(p.QueryExpression) + ")",
            _ => throw new TsqlError(102, "Unsupported query: " + q.GetType().Name)
        };
        core += OrderBy(q.OrderByClause);
        // TOP's PERCENT and WITH TIES options are not read, so TOP 10 PERCENT returns at most 10
        // rows, where SQL Server returns ten percent of the rows.
        if (q is QuerySpecification { TopRowFilter: not null } t) core += " LIMIT " + E(t.TopRowFilter.Expression);
        else if (q.OffsetClause != null) core += " LIMIT " + (q.OffsetClause.FetchExpression != null ? E(q.OffsetClause.FetchExpression) : "-1") + " OFFSET " + E(q.OffsetClause.OffsetExpression);
        return core;
    }
    string Member(QueryExpression q) => q is QuerySpecification { OrderByClause: null, TopRowFilter: null } ? Query(q) : "SELECT * FROM (" + Query(q) + ")";
    string OrderBy(OrderByClause o) => o == null ? "" : " ORDER BY " + string.Join(",", o.OrderByElements.Select(e => E(e.Expression) + (e.SortOrder == SortOrder.Descending ? " DESC" : "")));

    string Spec(QuerySpecification q)
    {
        var outer = Scope; Scope = q.FromClause?.TableReferences;
        var sb = "SELECT " + (q.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "") + string.Join(", ", q.SelectElements.Select(Elem));
        if (q.FromClause != null) sb += " FROM " + string.Join(", ", q.FromClause.TableReferences.Select(TR));
        if (q.WhereClause != null) sb += " WHERE " + B(q.WhereClause.SearchCondition);
        // Only plain expressions may be grouped, so ROLLUP, CUBE and GROUPING SETS raise error 102
        // here, though SQL Server accepts them.
        if (q.GroupByClause != null) sb += " GROUP BY " + string.Join(",", q.GroupByClause.GroupingSpecifications.Select(g => g is ExpressionGroupingSpecification eg ? E(eg.Expression) : throw new TsqlError(102, "Unsupported GROUP BY")));
        if (q.HavingClause != null) sb += " HAVING " + B(q.HavingClause.SearchCondition);
        Scope = outer;
        return sb;
    }
    string Elem(SelectElement e) => e switch
    {
        SelectStarExpression st => st.Qualifier == null ? "*" : Q(st.Qualifier.Identifiers[^1].Value) + ".*",
        SelectScalarExpression sc => E(sc.Expression) + (sc.ColumnName != null ? " AS " + Q(sc.ColumnName.Value) : ""),
        SelectSetVariable sv => sv.AssignmentKind == AssignmentKind.Equals ? E(sv.Expression) : $"tadd({Bind(s.Var(f, sv.Variable.Name).V)},{E(sv.Expression)})",
        _ => throw new TsqlError(102, "Unsupported select element")
    };

    public string TR(TableReference t) => t switch
    {
        NamedTableReference n => T(n.SchemaObject) + (n.Alias != null ? " AS " + Q(n.Alias.Value) : ""),
        VariableTableReference vt => Q(vt.Variable.Name) + (vt.Alias != null ? " AS " + Q(vt.Alias.Value) : ""),
        QualifiedJoin j => TR(j.FirstTableReference) + j.QualifiedJoinType switch
        {
            QualifiedJoinType.LeftOuter => " LEFT JOIN ", QualifiedJoinType.RightOuter => " RIGHT JOIN ", QualifiedJoinType.FullOuter => " FULL JOIN ", _ => " JOIN "
        } + TR(j.SecondTableReference) + " ON " + B(j.SearchCondition),
        UnqualifiedJoin u => TR(u.FirstTableReference) + " CROSS JOIN " + TR(u.SecondTableReference),
        JoinParenthesisTableReference p => "(" + TR(p.Join) + ")",
        QueryDerivedTable d => "(" + Query(d.QueryExpression) + ")" + (d.Alias != null ? " AS " + Q(d.Alias.Value) : ""),
        InlineDerivedTable v => "(" + string.Join(" UNION ALL ", v.RowValues.Select(r => "SELECT " + string.Join(", ", r.ColumnValues.Select((c, i) => E(c) + (i < v.Columns.Count ? " AS " + Q(v.Columns[i].Value) : ""))))) + ")" + (v.Alias != null ? " AS " + Q(v.Alias.Value) : ""),
        _ => throw new TsqlError(102, "Unsupported table source: " + t.GetType().Name)
    };

    // ---------- result types ----------
    // Tables named in a FROM clause: (SQL name, raw name, alias or raw name).
    public static IEnumerable<(string sql, string name, string alias)> Tables(IEnumerable<TableReference> refs)
    {
        foreach (var t in refs ?? Enumerable.Empty<TableReference>())
            switch (t)
            {
                case NamedTableReference n: yield return (Q(Name(n.SchemaObject)), Name(n.SchemaObject), n.Alias?.Value ?? Name(n.SchemaObject)); break;
                case VariableTableReference v: yield return (Q(v.Variable.Name), v.Variable.Name, v.Alias?.Value ?? v.Variable.Name); break;
                case JoinTableReference j: foreach (var x in Tables(new[] { j.FirstTableReference, j.SecondTableReference })) yield return x; break;
                case JoinParenthesisTableReference p: foreach (var x in Tables(new[] { p.Join })) yield return x; break;
            }
    }
    public static string RawName(TableReference t) => t switch
    {
        NamedTableReference n => Name(n.SchemaObject), VariableTableReference v => v.Variable.Name,
        _ => throw new TsqlError(102, "Unsupported target: " + t.GetType().Name)
    };
    public SqlT TypeOf(ScalarExpression e, IEnumerable<TableReference> ctx)
    {
        switch (e)
        {
            case ColumnReferenceExpression c when c.MultiPartIdentifier != null:
                {
                    var ids = c.MultiPartIdentifier.Identifiers; string col = ids[^1].Value, q = ids.Count > 1 ? ids[^2].Value : null;
                    foreach (var t in Tables(ctx))
                    {
                        if (q != null && !q.Equals(t.alias, StringComparison.OrdinalIgnoreCase)) continue;
                        var hit = s.Columns(t.name).FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase));
                        if (hit != null) return hit.T;
                    }
                    return null;
                }
            case VariableReference v: return s.Var(f, v.Name).T;
            // Every global variable other than @@IDENTITY is typed int here, though SQL Server's
            // @@VERSION and @@SERVERNAME are text.
            case GlobalVariableExpression gv: return gv.Name.ToUpperInvariant() == "@@IDENTITY" ? SqlT.Ident : SqlT.Int;
            case IntegerLiteral l: return long.TryParse(l.Value, out var iv) && iv is >= int.MinValue and <= int.MaxValue ? SqlT.Int : SqlT.Of("numeric", 0, 38, 0);
            case NumericLiteral l: { var sc = l.Value.Contains('.') ? l.Value.Length - l.Value.IndexOf('.') - 1 : 0; return SqlT.Of("numeric", 0, Math.Max(l.Value.Replace(".", "").Length, sc + 1), sc); }
            case RealLiteral: return SqlT.Float;
            case MoneyLiteral: return SqlT.Of("money");
            case StringLiteral l: return SqlT.Of(l.IsNational ? "nvarchar" : "varchar", Math.Max(1, l.Value.Length));
            case CastCall c: return TypeRef(c.DataType);
            case ConvertCall c: return TypeRef(c.DataType);
            case TryCastCall c: return TypeRef(c.DataType);
            case TryConvertCall c: return TypeRef(c.DataType);
            case ParenthesisExpression p: return TypeOf(p.Expression, ctx);
            case UnaryExpression u: return TypeOf(u.Expression, ctx);
            case BinaryExpression b:
                {
                    var x = TypeOf(b.FirstExpression, ctx); var y = TypeOf(b.SecondExpression, ctx);
                    if (x?.Kind == "date" || y?.Kind == "date") return SqlT.DateTime;
                    return x == null || y == null ? null : SqlT.Wider(x, y);
                }
            case SearchedCaseExpression c: return c.WhenClauses.Select(w => w.ThenExpression).Append(c.ElseExpression).Select(x => TypeOf(x, ctx)).Aggregate((SqlT)null, SqlT.Wider);
            case SimpleCaseExpression c: return c.WhenClauses.Select(w => w.ThenExpression).Append(c.ElseExpression).Select(x => TypeOf(x, ctx)).Aggregate((SqlT)null, SqlT.Wider);
            // The result takes the THEN branch's type whenever that is known, while SQL Server
            // gives IIF the higher-precedence type of its two branches.
            case IIfCall i: return TypeOf(i.ThenExpression, ctx) ?? TypeOf(i.ElseExpression, ctx);
            // Only the first argument sets the type here, where SQL Server types COALESCE by its
            // highest-precedence argument.
            case CoalesceExpression c: return TypeOf(c.Expressions[0], ctx);
            case NullIfExpression n: return TypeOf(n.FirstExpression, ctx);
            case ScalarSubquery sq when sq.QueryExpression is QuerySpecification qs && qs.SelectElements[0] is SelectScalarExpression se: return TypeOf(se.Expression, qs.FromClause?.TableReferences);
            case LeftFunctionCall or RightFunctionCall: return SqlT.NVarChar;
            case ParameterlessCall pc: return pc.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? SqlT.DateTime : SqlT.Of("nvarchar", 128);
            case FunctionCall fc:
                {
                    SqlT Arg0() => fc.Parameters.Count > 0 ? TypeOf(fc.Parameters[0], ctx) : null;
                    switch (fc.FunctionName.Value.ToUpperInvariant())
                    {
                        case "COUNT": case "LEN": case "CHARINDEX": case "DATEDIFF": case "DATEPART": case "YEAR": case "MONTH": case "DAY": case "OBJECT_ID": case "ISNUMERIC": case "DATALENGTH": case "ERROR_NUMBER": return SqlT.Int;
                        case "COUNT_BIG": case "ROW_NUMBER": case "RANK": case "DENSE_RANK": return SqlT.BigInt;
                        case "GETDATE": case "SYSDATETIME": case "GETUTCDATE": return SqlT.DateTime;
                        case "DATEADD": return fc.Parameters.Count > 2 && TypeOf(fc.Parameters[2], ctx) is { Kind: "date" } dt ? dt : SqlT.DateTime;
                        case "SCOPE_IDENTITY": case "IDENT_CURRENT": return SqlT.Ident;
                        case "NEWID": return SqlT.Of("uniqueidentifier");
                        case "ISNULL": return Arg0() ?? (fc.Parameters.Count > 1 ? TypeOf(fc.Parameters[1], ctx) : null);
                        case "SUM": { var t = Arg0(); return t?.Kind == "int" ? (t.N == "bigint" ? SqlT.BigInt : SqlT.Int) : t?.Kind == "dec" ? SqlT.Of("decimal", 0, 38, t.S) : t; }
                        case "AVG": { var t = Arg0(); return t?.Kind == "int" ? SqlT.Int : t?.Kind == "dec" ? SqlT.Of("decimal", 0, 38, 6) : t; }
                        case "MIN": case "MAX": case "ABS": case "ROUND": case "FLOOR": case "CEILING": return Arg0();
                        // These always give nvarchar, while SQL Server's UPPER, LOWER, LTRIM,
                        // RTRIM, REPLACE and SUBSTRING keep varchar for a varchar argument.
                        case "UPPER": case "LOWER": case "LTRIM": case "RTRIM": case "TRIM": case "REPLACE": case "SUBSTRING": case "REPLICATE": case "SPACE": case "CONCAT": case "STR": case "ERROR_MESSAGE": case "DB_NAME": return SqlT.NVarChar;
                    }
                    return null;
                }
        }
        return null;
    }
}
