// Stand-in for Microsoft SQL Server (see Program.cs): SELECT/INSERT/UPDATE/DELETE/MERGE, table
// definitions and stored procedures, translated to SQLite.
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

sealed partial class Session
{
    /// <summary>
    /// A call to any of these returns 0 and changes nothing, where SQL Server would carry out the
    /// procedure.
    /// </summary>
    static readonly string[] IgnoredProcs = { "sp_addextendedproperty", "sp_updateextendedproperty", "sp_bindefault", "sp_configure", "sp_dboption", "sp_changedbowner", "sp_recompile" };

    void Done(Frame f, ushort cmd, long n) { rowCount = n; Out?.StmtDone(cmd, n, !noCount, f.InProc); }
    static string Last(ColumnReferenceExpression c) => c.MultiPartIdentifier.Identifiers[^1].Value;

    void Select(SelectStatement sel, G g, Frame f)
    {
        var q = sel.QueryExpression;
        var ctes = sel.WithCtesAndXmlNamespaces?.CommonTableExpressions;
        var sql = (ctes == null || ctes.Count == 0 ? "" : "WITH " + string.Join(", ", ctes.Select(c => G.Q(c.ExpressionName.Value)
            + (c.Columns.Count > 0 ? "(" + string.Join(",", c.Columns.Select(x => G.Q(x.Value))) + ")" : "") + " AS (" + g.Query(c.QueryExpression) + ")")) + " ")
            + g.Query(q);
        if (sel.Into != null)
        {
            Sql($"CREATE {(G.Name(sel.Into).StartsWith('#') ? "TEMP " : "")}TABLE {g.T(sel.Into)} AS {sql}", g.P);
            Done(f, 0xC1, Convert.ToInt64(QueryRows("SELECT count(*) FROM " + g.T(sel.Into), null, out _)[0][0]));
            return;
        }
        var spec = q; while (spec is not QuerySpecification) spec = spec is BinaryQueryExpression b ? b.FirstQueryExpression : ((QueryParenthesisExpression)spec).QueryExpression;
        var els = ((QuerySpecification)spec).SelectElements;
        var rows = QueryRows(sql, g.P, out var meta);
        if (els.Any(e => e is SelectSetVariable))
        {
            if (rows.Count > 0) for (int i = 0; i < els.Count; i++) if (els[i] is SelectSetVariable sv) { var v = Var(f, sv.Variable.Name); v.V = v.T.Clr(rows[^1][i]); }
            rowCount = rows.Count; return;
        }
        var stat = new List<SqlT>(); var names = new List<string>(); int stars = els.Count(e => e is SelectStarExpression);
        foreach (var e in els)
            if (e is SelectScalarExpression sc)
            {
                stat.Add(g.TypeOf(sc.Expression, ((QuerySpecification)spec).FromClause?.TableReferences));
                names.Add(sc.ColumnName?.Value ?? (sc.Expression is ColumnReferenceExpression { MultiPartIdentifier: not null } c ? Last(c) : ""));
            }
            else for (int k = stars == 1 ? meta.Count - (els.Count - 1) : 0; k > 0; k--) { stat.Add(null); names.Add(null); }
        if (stat.Count != meta.Count) { stat = null; names = null; }
        var cols = meta.Select((m, i) => new Col { Name = names?[i] ?? m.name, T = stat?[i] ?? m.decl ?? SqlT.OfValues(rows.Select(r => r[i])) }).ToList();
        Out?.Result(cols, rows);
        Done(f, 0xC1, rows.Count);
    }

    void Insert(InsertSpecification s, G g, Frame f)
    {
        var tname = G.RawName(s.Target); var info = Columns(tname);
        var cols = s.Columns.Select(Last).ToList();
        // A VALUES row with a value for every column, the identity one included, is taken as is;
        // SQL Server refuses an identity value without a column list and IDENTITY_INSERT ON.
        if (cols.Count == 0 && s.InsertSource is not ValuesInsertSource { IsDefaultValues: true } && info.Any(c => c.Identity)
            && !(s.InsertSource is ValuesInsertSource vi && vi.RowValues[0].ColumnValues.Count == info.Count))
            cols = info.Where(c => !c.Identity).Select(c => c.Name).ToList();
        var kinds = (cols.Count > 0 ? cols.Select(c => info.FirstOrDefault(x => x.Name.Equals(c, StringComparison.OrdinalIgnoreCase))?.T) : info.Select(x => x.T)).ToList();
        string Val(ScalarExpression e, int i) => i < kinds.Count && kinds[i]?.Kind == "date" ? $"tdate({g.E(e)})" : g.E(e);
        var src = s.InsertSource switch
        {
            ValuesInsertSource { IsDefaultValues: true } => "DEFAULT VALUES",
            ValuesInsertSource v => "VALUES " + string.Join(", ", v.RowValues.Select(r => "(" + string.Join(", ", r.ColumnValues.Select(Val)) + ")")),
            SelectInsertSource ss => g.Query(ss.Select),
            _ => throw new TsqlError(102, "Unsupported INSERT source")
        };
        var sql = $"INSERT INTO {(s.Target is NamedTableReference nt ? g.T(nt.SchemaObject) : G.Q(tname))} {(cols.Count > 0 ? "(" + string.Join(", ", cols.Select(G.Q)) + ") " : "")}{src}";
        long n;
        if (s.OutputClause != null)
        {
            var outs = s.OutputClause.SelectColumns.Cast<SelectScalarExpression>().ToList();
            var rows = QueryRows(sql + " RETURNING " + string.Join(", ", outs.Select(o => g.E(o.Expression))), g.P, out _);
            var ocols = outs.Select((o, i) => new Col
            {
                Name = o.ColumnName?.Value ?? (o.Expression is ColumnReferenceExpression c ? Last(c) : ""),
                T = (o.Expression is ColumnReferenceExpression c2 ? info.FirstOrDefault(x => x.Name.Equals(Last(c2), StringComparison.OrdinalIgnoreCase))?.T : null) ?? SqlT.OfValues(rows.Select(r => r[i]))
            }).ToList();
            Out?.Result(ocols, rows); n = rows.Count;
        }
        else n = Sql(sql, g.P);
        if (n > 0 && info.Any(c => c.Identity)) LastIdentity = (decimal)Convert.ToInt64(QueryRows("SELECT last_insert_rowid()", null, out _)[0][0]);
        Done(f, 0xC3, n);
    }

    string Sets(IList<SetClause> sets, G g, Func<string, string, string> one, List<ColInfo> info = null) => string.Join(", ", sets.Select(sc =>
    {
        if (sc is not AssignmentSetClause a || a.Column == null) throw new TsqlError(102, "Unsupported SET clause");
        var col = Last(a.Column); var val = g.E(a.NewValue);
        if (info?.FirstOrDefault(x => x.Name.Equals(col, StringComparison.OrdinalIgnoreCase))?.T.Kind == "date") val = $"tdate({val})";
        if (a.AssignmentKind == AssignmentKind.AddEquals) val = $"tadd({G.Q(col)},{val})";
        else if (a.AssignmentKind == AssignmentKind.SubtractEquals) val = $"({G.Q(col)} - {val})";
        return G.Q(col) + " = " + one(col, val);
    }));

    // T-SQL's UPDATE/DELETE ... FROM: the target is matched by rowid against the joined FROM.
    (string real, string inner) Target(string name, FromClause from)
    {
        var named = G.Tables(from.TableReferences).ToList();
        var hit = named.FirstOrDefault(n => n.alias.Equals(name, StringComparison.OrdinalIgnoreCase));
        if (hit.sql == null) hit = named.FirstOrDefault(n => n.name.Equals(name, StringComparison.OrdinalIgnoreCase));
        return hit.sql == null ? (null, null) : (hit.sql, G.Q(hit.alias));
    }

    void Update(UpdateSpecification u, G g, Frame f)
    {
        var tn = G.RawName(u.Target); var tq = u.Target is NamedTableReference nt ? g.T(nt.SchemaObject) : G.Q(tn);
        g.Scope = u.FromClause?.TableReferences.Prepend(u.Target) ?? new[] { u.Target };
        // TOP and OUTPUT clauses are not read, so every matching row changes and no rows come
        // back, unlike SQL Server.
        var where = u.WhereClause != null ? g.B(u.WhereClause.SearchCondition) : null; string sql;
        if (u.FromClause == null) sql = $"UPDATE {tq} SET {Sets(u.SetClauses, g, (c, v) => v, Columns(tn))}{(where != null ? " WHERE " + where : "")}";
        else
        {
            var from = string.Join(", ", u.FromClause.TableReferences.Select(g.TR)); var (real, inner) = Target(tn, u.FromClause);
            if (real != null)
                sql = $"UPDATE {real} AS \"__t\" SET {Sets(u.SetClauses, g, (c, v) => $"(SELECT {v} FROM {from} WHERE {inner}.rowid = \"__t\".rowid{(where != null ? " AND " + where : "")})", Columns(tn))}"
                    + $" WHERE \"__t\".rowid IN (SELECT {inner}.rowid FROM {from}{(where != null ? " WHERE " + where : "")})";
            else
                sql = $"UPDATE {tq} SET {Sets(u.SetClauses, g, (c, v) => $"(SELECT {v} FROM {from}{(where != null ? " WHERE " + where : "")})")}"
                    + $" WHERE EXISTS (SELECT 1 FROM {from}{(where != null ? " WHERE " + where : "")})";
        }
        Done(f, 0xC5, Sql(sql, g.P));
    }

    void Delete(DeleteSpecification d, G g, Frame f)
    {
        var tn = G.RawName(d.Target); var tq = d.Target is NamedTableReference nt ? g.T(nt.SchemaObject) : G.Q(tn);
        g.Scope = d.FromClause?.TableReferences.Prepend(d.Target) ?? new[] { d.Target };
        // As in Update, TOP and OUTPUT are not read, so every matching row is deleted.
        var where = d.WhereClause != null ? " WHERE " + g.B(d.WhereClause.SearchCondition) : ""; string sql;
        if (d.FromClause == null) sql = $"DELETE FROM {tq}{where}";
        else
        {
            var from = string.Join(", ", d.FromClause.TableReferences.Select(g.TR)); var (real, inner) = Target(tn, d.FromClause);
            sql = real != null ? $"DELETE FROM {real} WHERE rowid IN (SELECT {inner}.rowid FROM {from}{where})"
                : $"DELETE FROM {tq} WHERE EXISTS (SELECT 1 FROM {from}{where})";
        }
        Done(f, 0xC4, Sql(sql, g.P));
    }

    void Merge(MergeSpecification m, Frame f)
    {
        var g = new G(this, f);
        if (m.Target is not NamedTableReference nt) throw new TsqlError(102, "Unsupported MERGE target");
        var tbl = g.T(nt.SchemaObject); var ta = G.Q(m.TableAlias?.Value ?? nt.Alias?.Value ?? G.Name(nt.SchemaObject));
        var sa = G.Q(m.TableReference switch
        {
            InlineDerivedTable v => v.Alias.Value, QueryDerivedTable q => q.Alias.Value,
            NamedTableReference nr => nr.Alias?.Value ?? G.Name(nr.SchemaObject), _ => throw new TsqlError(102, "Unsupported MERGE source")
        });
        var on = g.B(m.SearchCondition); long n = 0;
        Sql("DROP TABLE IF EXISTS temp.\"__src\"");
        Sql($"CREATE TEMP TABLE \"__src\" AS SELECT {sa}.*, 0 AS \"__m\" FROM {g.TR(m.TableReference)}", g.P);
        Sql($"UPDATE \"__src\" AS {sa} SET \"__m\" = 1 WHERE EXISTS (SELECT 1 FROM {tbl} AS {ta} WHERE {on})", g.P);
        // Each WHEN clause runs as its own statement over all rows, so a row already changed by an
        // earlier clause can be hit by a later one; SQL Server applies a row to the first clause
        // it matches only.
        foreach (var a in m.ActionClauses)
        {
            var extra = a.SearchCondition != null ? " AND " + g.B(a.SearchCondition) : "";
            switch (a.Condition, a.Action)
            {
                case (MergeCondition.Matched, UpdateMergeAction ua):
                    // No error when a target row matches several source rows; SQL Server's MERGE
                    // fails when it would update or delete the same row more than once.
                    n += Sql($"UPDATE {tbl} AS {ta} SET {Sets(ua.SetClauses, g, (c, v) => v)} FROM \"__src\" AS {sa} WHERE {on} AND {sa}.\"__m\" = 1{extra}", g.P); break;
                case (MergeCondition.Matched, DeleteMergeAction):
                    n += Sql($"DELETE FROM {tbl} AS {ta} WHERE EXISTS (SELECT 1 FROM \"__src\" AS {sa} WHERE {on} AND {sa}.\"__m\" = 1{extra})", g.P); break;
                case (MergeCondition.NotMatched or MergeCondition.NotMatchedByTarget, InsertMergeAction ia):
                    var vals = ia.Source is ValuesInsertSource vs ? string.Join(", ", vs.RowValues[0].ColumnValues.Select(g.E)) : throw new TsqlError(102, "Unsupported MERGE insert");
                    n += Sql($"INSERT INTO {tbl} {(ia.Columns.Count > 0 ? "(" + string.Join(", ", ia.Columns.Select(c => G.Q(Last(c)))) + ") " : "")}SELECT {vals} FROM \"__src\" AS {sa} WHERE {sa}.\"__m\" = 0{extra}", g.P); break;
                case (MergeCondition.NotMatchedBySource, UpdateMergeAction ua2):
                    n += Sql($"UPDATE {tbl} AS {ta} SET {Sets(ua2.SetClauses, g, (c, v) => v)} WHERE NOT EXISTS (SELECT 1 FROM \"__src\" AS {sa} WHERE {on}){extra}", g.P); break;
                case (MergeCondition.NotMatchedBySource, DeleteMergeAction):
                    n += Sql($"DELETE FROM {tbl} AS {ta} WHERE NOT EXISTS (SELECT 1 FROM \"__src\" AS {sa} WHERE {on}){extra}", g.P); break;
                default: throw new TsqlError(102, "Unsupported MERGE action");
            }
        }
        Sql("DROP TABLE temp.\"__src\"");
        Done(f, 0xC5, n);
    }

    // ---------- tables ----------
    void CreateTable(CreateTableStatement ct, G g) => CreateTable(g.T(ct.SchemaObjectName), ct.Definition, G.Name(ct.SchemaObjectName).StartsWith('#'), g);
    void CreateTable(string qname, TableDefinition def, bool temp, G g)
    {
        var defs = new List<string>(); string ident = null;
        foreach (var cd in def.ColumnDefinitions) { defs.Add(ColDef(cd, g, out var isId)); if (isId) ident = cd.ColumnIdentifier.Value; }
        // Only PRIMARY KEY and UNIQUE constraints are carried over; CHECK and FOREIGN KEY
        // constraints are dropped, so they are never enforced as SQL Server does.
        foreach (var uc in def.TableConstraints.OfType<UniqueConstraintDefinition>())
        {
            var cols = uc.Columns.Select(c => Last(c.Column)).ToList();
            if (uc.IsPrimaryKey && ident != null && cols.Count == 1 && cols[0].Equals(ident, StringComparison.OrdinalIgnoreCase)) continue;
            defs.Add((uc.IsPrimaryKey && ident == null ? "PRIMARY KEY (" : "UNIQUE (") + string.Join(", ", cols.Select(G.Q)) + ")");
        }
        Sql($"CREATE {(temp ? "TEMP " : "")}TABLE {qname} ({string.Join(", ", defs)})");
        var seed = def.ColumnDefinitions.FirstOrDefault(c => c.IdentityOptions != null)?.IdentityOptions.IdentitySeed;
        // Only the seed is used: SQLite's AUTOINCREMENT steps by one, whatever increment
        // IDENTITY(seed, increment) gives.
        if (seed != null && long.TryParse(seed is Literal sl ? sl.Value : "1", out var sv) && sv != 1)
            Sql($"INSERT INTO {(temp ? "temp." : "")}sqlite_sequence(name, seq) VALUES (@n, @s)", new() { ["@n"] = qname.Trim('"'), ["@s"] = sv - 1 });
    }
    string ColDef(ColumnDefinition cd, G g, out bool ident)
    {
        var t = cd.DataType == null ? SqlT.NVarChar : G.TypeRef(cd.DataType); ident = cd.IdentityOptions != null;
        var sb = G.Q(cd.ColumnIdentifier.Value) + " " + (ident ? "integer PRIMARY KEY AUTOINCREMENT" : t.Decl);
        var dflt = cd.DefaultConstraint?.Expression ?? cd.Constraints.OfType<DefaultConstraintDefinition>().FirstOrDefault()?.Expression;
        foreach (var c in cd.Constraints)
        {
            if (c is NullableConstraintDefinition { Nullable: false } && !ident) sb += " NOT NULL";
            if (c is UniqueConstraintDefinition u && !ident) sb += u.IsPrimaryKey ? " PRIMARY KEY" : " UNIQUE";
        }
        if (dflt != null) { var dg = new G(this, new Frame()); sb += " DEFAULT (" + dg.E(dflt) + ")"; if (dg.P.Count > 0) throw new TsqlError(102, "Unsupported DEFAULT"); }
        if (t.IsStr && !ident) sb += " COLLATE TSQL";
        return sb;
    }
    void AlterColumn(string table, string col, SqlT t)
    {
        var cols = Columns(table);
        if (cols.Count == 0) throw new TsqlError(4902, $"Cannot find the object \"{table}\" because it does not exist or you do not have permissions.");
        if (!cols.Any(c => c.Name.Equals(col, StringComparison.OrdinalIgnoreCase))) throw new TsqlError(4924, $"ALTER TABLE ALTER COLUMN failed because column '{col}' does not exist in table '{table}'.");
        var pks = cols.Where(c => c.Pk && !c.Identity).Select(c => G.Q(c.Name)).ToList();
        var defs = cols.Select(c =>
        {
            var ty = c.Name.Equals(col, StringComparison.OrdinalIgnoreCase) ? t : c.T;
            return G.Q(c.Name) + " " + (c.Identity ? "integer PRIMARY KEY AUTOINCREMENT" : ty.Decl) + (c.NotNull && !c.Identity ? " NOT NULL" : "")
                + (c.Default != null ? " DEFAULT " + c.Default : "") + (ty.IsStr ? " COLLATE TSQL" : "");
        }).ToList();
        if (pks.Count > 0) defs.Add("PRIMARY KEY (" + string.Join(", ", pks) + ")");
        Sql("SAVEPOINT rebuild");
        Sql($"CREATE TABLE \"__rebuild\" ({string.Join(", ", defs)})");
        // The values are copied with SELECT *, so none is checked against the new type; SQL
        // Server's ALTER COLUMN fails when a stored value does not convert.
        Sql($"INSERT INTO \"__rebuild\" SELECT * FROM {G.Q(table)}");
        Sql($"DROP TABLE {G.Q(table)}");
        Sql($"ALTER TABLE \"__rebuild\" RENAME TO {G.Q(table)}");
        Sql("RELEASE rebuild");
    }

    // ---------- procedures ----------
    void SaveProc(ProcedureStatementBody pb, string src, bool create)
    {
        var name = G.Name(pb.ProcedureReference.Name);
        if (create && pb.GetType() == typeof(CreateProcedureStatement) && ObjectId(name) != null)
            throw new TsqlError(2714, $"There is already an object named '{name}' in the database.");
        Sql("INSERT OR REPLACE INTO __procs(name, src) VALUES (@n, @s)", new() { ["@n"] = name, ["@s"] = src.Substring(pb.StartOffset, pb.FragmentLength) });
    }
    static ProcedureStatementBody ParseProc(string src) => ProcCache.GetOrAdd(src, s =>
    {
        var script = (TSqlScript)new TSql160Parser(true).Parse(new StringReader(s), out var errors);
        if (errors.Count > 0) throw new TsqlError(102, "Incorrect syntax in procedure: " + errors[0].Message);
        return script.Batches.SelectMany(b => b.Statements).OfType<ProcedureStatementBody>().First();
    });

    int Call(string name, List<Arg> args, List<(int, Arg, Var)> outs)
    {
        // Schema and database parts are dropped, so procedures differ by their last name part
        // alone, unlike SQL Server, where each schema has its own.
        name = name.Split('.').Last().Trim('[', ']');
        if (IgnoredProcs.Contains(name, StringComparer.OrdinalIgnoreCase)) return 0;
        IList<ProcedureParameter> ps; string src; int first = 0; ProcedureStatementBody body = null;
        bool dyn = name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase);
        if (dyn)
        {
            src = SqlT.Str(args[0].V);
            first = args.Count > 1 && (args[1].Name == null || args[1].Name.Equals("@params", StringComparison.OrdinalIgnoreCase)) ? 2 : 1;
            var decl = first == 2 ? SqlT.Str(args[1].V) : null;
            ps = string.IsNullOrWhiteSpace(decl) ? new List<ProcedureParameter>() : ParseProc("CREATE PROCEDURE __x " + decl + " AS RETURN 0").Parameters;
        }
        else
        {
            var rows = QueryRows("SELECT src FROM __procs WHERE name = @n", new() { ["@n"] = name }, out _);
            if (rows.Count == 0) throw new TsqlError(2812, $"Could not find stored procedure '{name}'.");
            src = (string)rows[0][0]; body = ParseProc(src); ps = body.Parameters;
        }
        var f = new Frame { InProc = true }; var used = new HashSet<int>();
        for (int i = 0; i < ps.Count; i++)
        {
            var p = ps[i]; var pn = p.VariableName.Value; var t = G.TypeRef(p.DataType);
            int ai = args.FindIndex(first, a => a.Name != null && a.Name.Equals(pn, StringComparison.OrdinalIgnoreCase));
            if (ai < 0 && first + i < args.Count && args[first + i].Name == null) ai = first + i;
            object v;
            if (ai >= 0) { used.Add(ai); v = args[ai].V; }
            else if (p.Value != null) v = Eval(p.Value, f).v;
            else throw new TsqlError(201, $"Procedure or function '{name}' expects parameter '{pn}', which was not supplied.");
            var var = f.Vars[pn] = new Var { T = t, V = t.Clr(v) };
            // An argument marked OUTPUT is copied back even when the parameter is not declared
            // OUTPUT; SQL Server rejects that call.
            if (ai >= 0 && args[ai].Output) outs.Add((ai, args[ai], var));
        }
        for (int i = first; i < args.Count; i++)
            if (!used.Contains(i)) throw new TsqlError(8145, $"{args[i].Name ?? "Too many arguments"} is not a parameter for procedure {name}.");
        var prev = CurrentProc; var nc = noCount; CurrentProc = dyn ? prev : name;
        try { if (dyn) Run(src, f); else Exec(body.StatementList?.Statements ?? new List<TSqlStatement>(), f, src); }
        finally { CurrentProc = prev; noCount = nc; }
        return f.Return ?? 0;
    }

    void ExecStmt(ExecuteSpecification spec, Frame f)
    {
        if (spec.ExecutableEntity is ExecutableStringList sl)
        {
            Run(string.Concat(sl.Strings.Select(x => SqlT.Str(Eval(x, f).v))), new Frame { InProc = f.InProc }); return;
        }
        var pr = (ExecutableProcedureReference)spec.ExecutableEntity;
        var name = pr.ProcedureReference.ProcedureVariable != null ? SqlT.Str(Var(f, pr.ProcedureReference.ProcedureVariable.Name).V) : G.Name(pr.ProcedureReference.ProcedureReference.Name);
        var args = pr.Parameters.Select(p => { var (v, t) = Eval(p.ParameterValue, f); return new Arg { Name = p.Variable?.Name, V = v, T = t, Output = p.IsOutput }; }).ToList();
        var outs = new List<(int, Arg, Var)>();
        var status = Call(name, args, outs);
        foreach (var (i, a, v) in outs)
            if (pr.Parameters[i].ParameterValue is VariableReference vr) { var target = Var(f, vr.Name); target.V = target.T.Clr(v.V); }
        if (spec.Variable != null) Var(f, spec.Variable.Name).V = (long)status;
    }
}
