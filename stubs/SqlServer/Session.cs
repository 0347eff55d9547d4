// Stand-in for Microsoft SQL Server (see Program.cs): one client session. Runs T-SQL batches,
// procedures and sp_executesql on SQLite: the procedural parts (DECLARE, SET, IF, WHILE, RETURN,
// EXEC, TRY/CATCH, transactions) are interpreted here, each DML/DDL statement is translated.
using System.Collections.Concurrent;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn;

sealed class Var { public SqlT T; public object V; }
sealed class Frame { public readonly Dictionary<string, Var> Vars = new(StringComparer.OrdinalIgnoreCase); public int? Return; public bool InProc; }
sealed class ColInfo { public string Name; public SqlT T; public bool Pk, NotNull, Identity; public string Default; }
enum Flow { Next, Return, Break, Continue }

sealed partial class Session : IDisposable
{
    public readonly SqliteConnection Db; public TdsConn Out;
    public string Database = "master", CurrentProc; public object LastIdentity; public TsqlError LastError;
    public bool Failed; bool noCount; long rowCount; int tranCount; static long tranIds;  long tranId;
    static readonly ConcurrentDictionary<string, ProcedureStatementBody> ProcCache = new();

    public Session(string file)
    {
        Db = new SqliteConnection($"Data Source={file};Default Timeout=30;Pooling=False");
        Db.Open();
        Functions.Register(Db);
    }
    public void Dispose() { try { if (tranCount > 0) Sql("ROLLBACK"); } catch { } Db.Dispose(); }

    // ---------- entry points ----------
    public void Batch(string text)
    {
        Failed = false;
        try { Run(text, new Frame()); }
        catch (Exception e) { Fail(e); }
    }
    public void Rpc(string name, List<Arg> args)
    {
        Failed = false; var outs = new List<(int, Arg, Var)>(); int status = 0;
        try { status = Call(name, args, outs); }
        catch (Exception e) { Fail(e); }
        Out.ReturnStatus(status);
        if (!Failed) foreach (var (i, a, v) in outs) Out.ReturnValue(i, a.Name, v.T, v.V);
        Out.Done(0xFE, (ushort)(Failed ? 2 : 0), 0, 0);
    }
    void Fail(Exception e)
    {
        Failed = true;
        var (n, m) = Describe(e);
        Out.Error(n, m);
    }
    public static (int, string) Describe(Exception e)
    {
        if (e is TsqlError t) return (t.Number, t.Message);
        var m = e.Message;
        if (e is SqliteException) m = System.Text.RegularExpressions.Regex.Replace(m, @"^SQLite Error \d+: '?(.*?)'?\.?$", "$1", System.Text.RegularExpressions.RegexOptions.Singleline);
        var what = m.Split(':').Last().Trim(); var tc = what.Split('.', ',')[0].Trim();
        if (m.StartsWith("UNIQUE constraint failed")) return (2627, $"Violation of PRIMARY KEY constraint 'PK_{tc}'. Cannot insert duplicate key in object 'dbo.{tc}'.");
        if (m.StartsWith("no such table")) return (208, $"Invalid object name '{what}'.");
        if (m.StartsWith("no such column")) return (207, $"Invalid column name '{what.Split('.').Last()}'.");
        if (m.StartsWith("NOT NULL constraint failed")) return (515, $"Cannot insert the value NULL into column '{what.Split('.').Last()}', table '{tc}'; column does not allow nulls. INSERT fails.");
        if (m.StartsWith("Divide by zero")) return (8134, m);
        if (m.StartsWith("duplicate column name")) return (2705, $"Column names in each table must be unique. Column name '{what}' is specified more than once.");
        if (m.StartsWith("table") && m.Contains("already exists")) return (2714, $"There is already an object named '{m.Split(' ')[1].Trim('"')}' in the database.");
        return (50000, m);
    }

    public void Run(string text, Frame f)
    {
        var parser = new TSql160Parser(true);
        var script = (TSqlScript)parser.Parse(new StringReader(text), out var errors);
        if (errors.Count > 0) throw new TsqlError(102, $"Incorrect syntax (line {errors[0].Line}): {errors[0].Message}");
        foreach (var b in script.Batches) Exec(b.Statements, f, text);
    }

    // ---------- statements ----------
    Flow Exec(IEnumerable<TSqlStatement> list, Frame f, string src)
    {
        foreach (var st in list) { var fl = Exec(st, f, src); if (fl != Flow.Next) return fl; }
        return Flow.Next;
    }

    Flow Exec(TSqlStatement st, Frame f, string src)
    {
        var g = new G(this, f);
        switch (st)
        {
            case SelectStatement sel: Select(sel, g, f); break;
            case InsertStatement ins: Insert(ins.InsertSpecification, g, f); break;
            case UpdateStatement up: Update(up.UpdateSpecification, g, f); break;
            case DeleteStatement del: Delete(del.DeleteSpecification, g, f); break;
            case MergeStatement mg: Merge(mg.MergeSpecification, f); break;
            case CreateTableStatement ct: CreateTable(ct, g); break;
            case DropTableStatement dt:
                foreach (var o in dt.Objects) Sql("DROP TABLE " + (dt.IsIfExists ? "IF EXISTS " : "") + g.T(o));
                break;
            case AlterTableAddTableElementStatement at:
                foreach (var cd in at.Definition.ColumnDefinitions) Sql($"ALTER TABLE {g.T(at.SchemaObjectName)} ADD COLUMN {ColDef(cd, g, out _)}");
                break;
            case AlterTableAlterColumnStatement ac: AlterColumn(G.Name(ac.SchemaObjectName), ac.ColumnIdentifier.Value, G.TypeRef(ac.DataType)); break;
            case AlterTableDropTableElementStatement ad:
                foreach (var e in ad.AlterTableDropTableElements.Where(e => e.TableElementType == TableElementType.Column))
                    Sql($"ALTER TABLE {g.T(ad.SchemaObjectName)} DROP COLUMN {G.Q(e.Name.Value)}");
                break;
            case TruncateTableStatement tt: Sql("DELETE FROM " + g.T(tt.TableName)); break;
            case CreateIndexStatement ci:
                Sql($"CREATE {(ci.Unique ? "UNIQUE " : "")}INDEX IF NOT EXISTS {G.Q(G.Name(ci.OnName) + "_" + ci.Name.Value)} ON {g.T(ci.OnName)} ({string.Join(",", ci.Columns.Select(c => G.Q(c.Column.MultiPartIdentifier.Identifiers[^1].Value)))})");
                break;
            case CreateViewStatement cv: Sql($"CREATE VIEW {g.T(cv.SchemaObjectName)} AS {g.Query(cv.SelectStatement.QueryExpression)}", g.P); break;
            case DropViewStatement dv: foreach (var o in dv.Objects) Sql("DROP VIEW " + (dv.IsIfExists ? "IF EXISTS " : "") + g.T(o)); break;
            case ProcedureStatementBody pb: SaveProc(pb, src, st is CreateProcedureStatement); break;
            case DropProcedureStatement dp:
                foreach (var o in dp.Objects)
                    if (Sql("DELETE FROM __procs WHERE name = @n", new() { ["@n"] = G.Name(o) }) == 0 && !dp.IsIfExists)
                        throw new TsqlError(3701, $"Cannot drop the procedure '{G.Name(o)}', because it does not exist or you do not have permission.");
                break;
            case DeclareVariableStatement dv:
                foreach (var d in dv.Declarations)
                {
                    var t = G.TypeRef(d.DataType);
                    f.Vars[d.VariableName.Value] = new Var { T = t, V = d.Value == null ? null : t.Clr(Eval(d.Value, f).v) };
                }
                break;
            case DeclareTableVariableStatement tv:
                Sql("DROP TABLE IF EXISTS temp." + G.Q(tv.Body.VariableName.Value));
                CreateTable(G.Q(tv.Body.VariableName.Value), tv.Body.Definition, true, g);
                break;
            case SetVariableStatement sv:
                {
                    var v = Var(f, sv.Variable.Name); var val = Eval(sv.Expression, f).v;
                    if (sv.AssignmentKind == AssignmentKind.AddEquals) val = Functions.Add(Sqlite.Store(v.V), Sqlite.Store(val));
                    else if (sv.AssignmentKind != AssignmentKind.Equals) throw new TsqlError(102, "Unsupported assignment");
                    v.V = v.T.Clr(val is DBNull ? null : val);
                    break;
                }
            case PredicateSetStatement ps: if ((ps.Options & SetOptions.NoCount) != 0) noCount = ps.IsOn; break;
            case IfStatement i:
                if (Cond(i.Predicate, f)) return Exec(i.ThenStatement, f, src);
                if (i.ElseStatement != null) return Exec(i.ElseStatement, f, src);
                break;
            case WhileStatement wh:
                while (Cond(wh.Predicate, f))
                {
                    var fl = Exec(wh.Statement, f, src);
                    if (fl == Flow.Break) break; if (fl == Flow.Return) return fl;
                }
                break;
            case BreakStatement: return Flow.Break;
            case ContinueStatement: return Flow.Continue;
            case BeginEndBlockStatement be: return Exec(be.StatementList.Statements, f, src);
            case ReturnStatement r: f.Return = r.Expression == null ? 0 : Convert.ToInt32(SqlT.Int.Clr(Eval(r.Expression, f).v) ?? 0L); return Flow.Return;
            case TryCatchStatement tc:
                try { return Exec(tc.TryStatements.Statements, f, src); }
                catch (Exception e) when (e is TsqlError || e is SqliteException)
                {
                    var (n, m) = Describe(e); LastError = new TsqlError(n, m);
                    return Exec(tc.CatchStatements.Statements, f, src);
                }
            case RaiseErrorStatement re:
                {
                    var msg = SqlT.Str(Eval(re.FirstParameter, f).v) ?? "";
                    var args = re.OptionalParameters.Select(p => SqlT.Str(Eval(p, f).v)).ToArray(); int k = 0;
                    msg = System.Text.RegularExpressions.Regex.Replace(msg, "%[-+ 0#]*\\d*[sdiuxX]", m => k < args.Length ? args[k++] : m.Value);
                    var sev = Convert.ToInt32(SqlT.Int.Clr(Eval(re.SecondParameter, f).v) ?? 16L);
                    if (sev <= 10) { Out?.Info(msg); break; }
                    throw new TsqlError(50000, msg);
                }
            case ThrowStatement th:
                if (th.ErrorNumber == null) throw LastError ?? new TsqlError(50000, "THROW");
                throw new TsqlError(Convert.ToInt32(SqlT.Int.Clr(Eval(th.ErrorNumber, f).v)), SqlT.Str(Eval(th.Message, f).v));
            case PrintStatement pr: Out?.Info(SqlT.Str(Eval(pr.Expression, f).v)); break;
            case ExecuteStatement ex: ExecStmt(ex.ExecuteSpecification, f); break;
            case BeginTransactionStatement: Begin(); break;
            case CommitTransactionStatement: Commit(); break;
            case RollbackTransactionStatement: Rollback(); break;
            case UseStatement: case SetCommandStatement: case SetIdentityInsertStatement: case SetTransactionIsolationLevelStatement:
            case SetRowCountStatement: case SetStatisticsStatement: case SetErrorLevelStatement: case SetTextSizeStatement:
            case SaveTransactionStatement: case AlterTableConstraintModificationStatement: case GrantStatement: case DenyStatement: break;
            default: throw new TsqlError(102, "Unsupported statement: " + st.GetType().Name);
        }
        return Flow.Next;
    }

    // ---------- values ----------
    public Var Var(Frame f, string name) => f.Vars.TryGetValue(name, out var v) ? v : throw new TsqlError(137, $"Must declare the scalar variable \"{name}\".");
    public object Global(string name) => name.ToUpperInvariant() switch
    {
        "@@IDENTITY" => LastIdentity, "@@ROWCOUNT" => rowCount, "@@TRANCOUNT" => (long)tranCount, "@@ERROR" => (long)(LastError?.Number ?? 0),
        "@@VERSION" => "Microsoft SQL Server (stand-in on SQLite)", "@@SPID" => 51L, "@@SERVERNAME" => "STANDIN", _ => null
    };
    public (object v, SqlT t) Eval(ScalarExpression e, Frame f)
    {
        if (e is VariableReference vr) { var v = Var(f, vr.Name); return (v.V, v.T); }
        if (e is StringLiteral sl) return (sl.Value, SqlT.NVarChar);
        if (e is IntegerLiteral il && long.TryParse(il.Value, out var l)) return (l, SqlT.Int);
        var g = new G(this, f); var sql = "SELECT " + g.E(e); var t = g.TypeOf(e, null);
        var rows = QueryRows(sql, g.P, out _);
        var val = rows.Count > 0 ? rows[0][0] : null;
        return (t != null ? t.Clr(val) : val, t ?? SqlT.OfValues(new[] { val }));
    }
    bool Cond(BooleanExpression b, Frame f)
    {
        var g = new G(this, f);
        var rows = QueryRows($"SELECT CASE WHEN {g.B(b)} THEN 1 ELSE 0 END", g.P, out _);
        return Convert.ToInt64(rows[0][0]) == 1;
    }

    // ---------- SQLite ----------
    SqliteCommand Cmd(string sql, Dictionary<string, object> p)
    {
        var c = Db.CreateCommand(); c.CommandText = sql;
        if (p != null) foreach (var kv in p) c.Parameters.AddWithValue(kv.Key, kv.Value ?? DBNull.Value);
        return c;
    }
    public int Sql(string sql, Dictionary<string, object> p = null) { using var c = Cmd(sql, p); return c.ExecuteNonQuery(); }
    List<object[]> QueryRows(string sql, Dictionary<string, object> p, out List<(string name, SqlT decl)> meta)
    {
        using var c = Cmd(sql, p); using var r = c.ExecuteReader();
        var rows = new List<object[]>(); meta = new();
        bool first = r.Read();
        for (int i = 0; i < r.FieldCount; i++)
        {
            string dt = null; try { dt = r.GetDataTypeName(i); } catch { }
            meta.Add((r.GetName(i), dt is null or "" or "INTEGER" or "REAL" or "TEXT" or "BLOB" or "NUM" or "INT" ? null : SqlT.Parse(dt)));
        }
        if (first) do { var row = new object[r.FieldCount]; r.GetValues(row); for (int i = 0; i < row.Length; i++) if (row[i] is DBNull) row[i] = null; rows.Add(row); } while (r.Read());
        return rows;
    }
    public List<ColInfo> Columns(string table)
    {
        var rows = QueryRows($"PRAGMA table_info({G.Q(table)})", null, out _);
        return rows.Select(r => new ColInfo { Name = (string)r[1], T = SqlT.Parse(r[2] as string) ?? SqlT.NVarChar, NotNull = Convert.ToInt64(r[3]) != 0, Default = r[4] as string, Pk = Convert.ToInt64(r[5]) != 0, Identity = Convert.ToInt64(r[5]) != 0 && string.Equals(r[2] as string, "integer", StringComparison.OrdinalIgnoreCase) }).ToList();
    }
    public object ObjectId(string name)
    {
        if (name == null) return null;
        var n = name.Split('.').Last().Trim('[', ']', '"');
        var rows = QueryRows("SELECT rowid FROM sqlite_master WHERE type IN ('table','view') AND name = @n COLLATE NOCASE UNION ALL SELECT rowid FROM sqlite_temp_master WHERE name = @n COLLATE NOCASE UNION ALL SELECT rowid + 1000000 FROM __procs WHERE name = @n", new() { ["@n"] = n }, out _);
        return rows.Count > 0 ? rows[0][0] : null;
    }

    // ---------- transactions ----------
    public void Begin() { if (tranCount++ == 0) { Sql("BEGIN"); tranId = Interlocked.Increment(ref tranIds); Out?.Tran(8, tranId); } }
    public void Commit()
    {
        if (tranCount == 0) throw new TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        if (--tranCount == 0) { Sql("COMMIT"); Out?.Tran(9, tranId); }
    }
    public void Rollback()
    {
        if (tranCount == 0) throw new TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
        tranCount = 0; Sql("ROLLBACK"); Out?.Tran(10, tranId);
    }
}
