// Stand-in for SQL Server for this project's runs and tests: the database (one SQLite file), its
// catalog of tables, views, procedures and functions, and the interpreter that runs T-SQL
// statements one by one (procedure bodies, IF, DECLARE, SET, RETURN, EXEC, MERGE, transactions).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Microsoft.Data.Sqlite;
using Microsoft.SqlServer.TransactSql.ScriptDom;
using SQLitePCL;

namespace SqlServerStandIn
{
    sealed class Var { public string Type; public object Value; }

    sealed class Scope
    {
        public Dictionary<string, Var> Vars = new Dictionary<string, Var>();
        public Dictionary<string, string> TableVars;
        public object Identity;
        public string ErrorMessage; public long ErrorNumber;
        public string TableVar(string name) => name.StartsWith("@") && TableVars != null && TableVars.TryGetValue(name.ToLowerInvariant(), out var t) ? t : null;
        public void Declare(string name, string type, object value = null) => Vars[Translator.VarKey(name)] = new Var { Type = type, Value = Conv.ToType(value, type) };
    }

    sealed class Module
    {
        public string Name, Kind, Sql, Hints;
        public TSqlFragment Parsed;
    }

    sealed class Db
    {
        public readonly object Lock = new object();
        public readonly SqliteConnection Conn;
        readonly sqlite3 h;
        public Session TxnOwner;
        readonly Dictionary<string, TableInfo> tables = new Dictionary<string, TableInfo>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, Module> modules = new Dictionary<string, Module>(StringComparer.OrdinalIgnoreCase);
        readonly Dictionary<string, TSqlScript> parsed = new Dictionary<string, TSqlScript>();
        public Session Current;   // the session whose request runs now (for function calls from SQLite)
        public bool WantOrigins;  // browse mode (NO_BROWSETABLE): Run also records each column's table and column
        public (string Table, string Column)[] Origins;

        public Db(string path)
        {
            Conn = new SqliteConnection("Data Source=" + path + ";Pooling=False");
            Conn.Open();
            h = Conn.Handle;
            raw.sqlite3_db_config(h, 1013 /* SQLITE_DBCONFIG_DQS_DML: a double-quoted name that is no column is an error, as on SQL Server */, 0, out _);
            Exec("PRAGMA journal_mode=WAL"); Exec("PRAGMA synchronous=NORMAL");
            Exec("CREATE TABLE IF NOT EXISTS __tsql_modules (name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, sql TEXT, hints TEXT)");
            Register();
            foreach (var r in Run("SELECT name, kind, sql, hints FROM __tsql_modules", null, out _, out _))
                AddModule(new Module { Name = (string)r[0], Kind = (string)r[1], Sql = (string)r[2], Hints = r[3] as string });
        }

        public void Exec(string sql) => Run(sql, null, out _, out _);

        // Runs one SQLite statement; parameters are looked up by name through bind.
        public List<object[]> Run(string sql, Func<string, object> bind, out string[] names, out string[] decl)
        {
            if (raw.sqlite3_prepare_v2(h, sql, out sqlite3_stmt st, out string _) != raw.SQLITE_OK)
                throw Error(sql);
            try
            {
                if (st == null || st.IsInvalid) { names = new string[0]; decl = names; return new List<object[]>(); }
                int np = raw.sqlite3_bind_parameter_count(st);
                for (int i = 1; i <= np; i++)
                {
                    string pn = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                    object v = Conv.Norm(bind?.Invoke(pn));
                    switch (v)
                    {
                        case null: raw.sqlite3_bind_null(st, i); break;
                        case long l: raw.sqlite3_bind_int64(st, i, l); break;
                        case int n: raw.sqlite3_bind_int64(st, i, n); break;
                        case double d: raw.sqlite3_bind_double(st, i, d); break;
                        case byte[] b: raw.sqlite3_bind_blob(st, i, b); break;
                        default: raw.sqlite3_bind_text(st, i, Conv.ToStr(v)); break;
                    }
                }
                int nc = raw.sqlite3_column_count(st);
                names = new string[nc]; decl = new string[nc];
                if (WantOrigins)
                {
                    Origins = new (string, string)[nc];
                    for (int i = 0; i < nc; i++) Origins[i] = (raw.sqlite3_column_table_name(st, i).utf8_to_string(), raw.sqlite3_column_origin_name(st, i).utf8_to_string());
                }
                for (int i = 0; i < nc; i++) { names[i] = raw.sqlite3_column_name(st, i).utf8_to_string(); decl[i] = raw.sqlite3_column_decltype(st, i).utf8_to_string(); }
                var rows = new List<object[]>();
                int rc;
                while ((rc = raw.sqlite3_step(st)) == raw.SQLITE_ROW)
                {
                    var row = new object[nc];
                    for (int i = 0; i < nc; i++)
                        row[i] = raw.sqlite3_column_type(st, i) switch
                        {
                            raw.SQLITE_INTEGER => raw.sqlite3_column_int64(st, i),
                            raw.SQLITE_FLOAT => raw.sqlite3_column_double(st, i),
                            raw.SQLITE_TEXT => raw.sqlite3_column_text(st, i).utf8_to_string(),
                            raw.SQLITE_BLOB => raw.sqlite3_column_blob(st, i).ToArray(),
                            _ => null
                        };
                    rows.Add(row);
                }
                if (rc != raw.SQLITE_DONE) throw Error(sql);
                return rows;
            }
            finally { st?.Dispose(); }
        }

        TsqlError Error(string sql)
        {
            string msg = raw.sqlite3_errmsg(h).utf8_to_string();
            if (Environment.GetEnvironmentVariable("STANDIN_TRACE") != null) Console.Error.WriteLine("stand-in: " + msg + " in: " + sql);
            if (msg.StartsWith("no such table: ")) return new TsqlError(208, "Invalid object name '" + msg.Substring(15) + "'.");
            if (msg.StartsWith("no such column: ")) return new TsqlError(207, "Invalid column name '" + msg.Substring(16) + "'.");
            int named = msg.IndexOf(" has no column named ");
            if (named > 0) return new TsqlError(207, "Invalid column name '" + msg.Substring(named + 21) + "'.");
            // Only a UNIQUE or NOT NULL failure gets a SQL Server error number here. Any other
            // SQLite error, such as a type or CHECK failure, becomes number 50000 with SQLite's
            // own message text. SQL Server would raise its own specific error number and message
            // instead.
            int num = msg.Contains("UNIQUE constraint") ? 2627 : msg.Contains("NOT NULL constraint") ? 515 : 50000;
            return new TsqlError(num, msg);
        }

        public long Changes => raw.sqlite3_changes(h);
        public long LastRowId => raw.sqlite3_last_insert_rowid(h);

        public TSqlScript Parse(string sql)
        {
            if (parsed.TryGetValue(sql, out var s)) return s;
            var frag = new TSql160Parser(true).Parse(new StringReader(sql), out IList<ParseError> errors);
            if (errors.Count > 0)
                throw new TsqlError(102, "Incorrect syntax (line " + errors[0].Line + ", column " + errors[0].Column + "): " + errors[0].Message);
            if (parsed.Count > 2000) parsed.Clear();
            return parsed[sql] = (TSqlScript)frag;
        }

        // ---------- catalog ----------
        public void Invalidate() => tables.Clear();

        public TableInfo GetTable(string name)
        {
            if (tables.TryGetValue(name, out var ti)) return ti;
            var rows = Run("SELECT name, type, pk FROM pragma_table_info(@n)", n => name, out _, out _);
            if (rows.Count == 0 && !name.StartsWith("#")) return tables[name] = null;
            if (rows.Count == 0) rows = Run("SELECT name, type, pk FROM pragma_table_info(@n, 'temp')", n => name, out _, out _);
            if (rows.Count == 0) return null;
            ti = new TableInfo { Name = name };
            modules.TryGetValue(name, out var view);
            var hints = view?.Kind == "V" ? view.Hints?.Split('|') : null;
            for (int i = 0; i < rows.Count; i++)
            {
                ti.Cols.Add((string)rows[i][0]);
                string decl = rows[i][1] as string;
                if (string.IsNullOrEmpty(decl) && hints != null && i < hints.Length && hints[i] != "") decl = hints[i];
                ti.Types.Add(SqlTypes.FromDecl(decl));
                if (string.Equals(decl, "INTEGER", StringComparison.OrdinalIgnoreCase) && (long)rows[i][2] == 1) ti.Identity = (string)rows[i][0];
            }
            ti.IsView = view?.Kind == "V";
            if (!name.StartsWith("#")) tables[name] = ti;
            return ti;
        }

        public bool IsFunction(string name) => modules.TryGetValue(name, out var m) && m.Kind == "F";
        public string FunctionType(string name) => modules.TryGetValue(name, out var m) && m.Kind == "F" ? m.Hints : null;

        public Module GetModule(string name, string kind)
        {
            if (!modules.TryGetValue(name, out var m) || m.Kind != kind) return null;
            if (m.Parsed == null) m.Parsed = Parse(m.Sql).Batches.SelectMany(b => b.Statements).First();
            return m;
        }

        // A view over one table (no join, grouping or DISTINCT) takes INSERT, UPDATE and DELETE as its table does.
        public (string Table, BooleanExpression Where)? ViewBase(string name)
        {
            var m = GetModule(name, "V");
            if (!(m?.Parsed is ViewStatementBody cv) || !(cv.SelectStatement.QueryExpression is QuerySpecification qs)) return null;
            if (qs.FromClause?.TableReferences.Count != 1 || !(qs.FromClause.TableReferences[0] is NamedTableReference n)
                || qs.GroupByClause != null || qs.UniqueRowFilter == UniqueRowFilter.Distinct || qs.TopRowFilter != null) return null;
            return (Translator.Name(n.SchemaObject), qs.WhereClause?.SearchCondition);
        }

        public void SaveModule(string name, string kind, string sql, string hints)
        {
            Run("INSERT OR REPLACE INTO __tsql_modules (name, kind, sql, hints) VALUES (@a, @b, @c, @d)",
                p => p switch { "@a" => name, "@b" => kind, "@c" => sql, _ => hints }, out _, out _);
            AddModule(new Module { Name = name, Kind = kind, Sql = sql, Hints = hints });
        }

        public void DropModule(string name)
        {
            Run("DELETE FROM __tsql_modules WHERE name = @n", n => name, out _, out _);
            modules.Remove(name);
        }

        void AddModule(Module m)
        {
            modules[m.Name] = m;
            if (m.Kind == "F")
                Conn.CreateFunction<object>("udf_" + m.Name.ToLowerInvariant(), args => Current.CallFunction(m.Name, args), false);
        }

        public bool Exists(string name)
        {
            int dot = name.LastIndexOf('.');
            name = name.Substring(dot + 1).Trim('[', ']', ' ');
            return modules.ContainsKey(name) || Run("SELECT 1 FROM sqlite_master WHERE name = @n COLLATE NOCASE", n => name, out _, out _).Count > 0;
        }

        void Register()
        {
            var c = Conn;
            c.CreateFunction("tsql_add", (object a, object b) => Fn.Add(a, b), true);
            c.CreateFunction("tsql_getdate", () => Fn.GetDate(), false);
            c.CreateFunction("tsql_dt", (object v, object style) => (object)Conv.DtText(Conv.Norm(style) == null ? v : Conv.ToDate(v, (int)Conv.ToLong(style))), true);
            c.CreateFunction("tsql_date", (object v) => Conv.ToType(v, "date"), true);
            c.CreateFunction("tsql_datepart", (object p, object d) => Fn.DatePart(p, d), true);
            c.CreateFunction("tsql_dateadd", (object p, object n, object d) => Fn.DateAdd(p, n, d), true);
            c.CreateFunction("tsql_datediff", (object p, object a, object b) => Fn.DateDiff(p, a, b), true);
            c.CreateFunction("tsql_replicate", (object s, object n) => Fn.Replicate(s, n), true);
            c.CreateFunction("tsql_datalength", (object v, long u) => Fn.DataLength(v, u), true);
            c.CreateFunction("tsql_len", (object v) => Fn.Len(v), true);
            c.CreateFunction("tsql_right", (object v, object n) => Fn.Right(v, n), true);
            c.CreateFunction("tsql_charindex", (object a, object b, object s) => Fn.CharIndex(a, b, s), true);
            c.CreateFunction("tsql_round", (object v, object n, object t) => Fn.Round(v, n, t), true);
            c.CreateFunction("tsql_floor", (object v) => Fn.Floor(v, false), true);
            c.CreateFunction("tsql_ceiling", (object v) => Fn.Floor(v, true), true);
            c.CreateFunction("tsql_power", (object a, object b) => Conv.Norm(a) == null || Conv.Norm(b) == null ? null : (object)Math.Pow(Conv.ToDouble(a), Conv.ToDouble(b)), true);
            c.CreateFunction("tsql_str", (object v, object k, object s, object l, object st) => Fn.Str(v, k, s, l, st), true);
            c.CreateFunction("tsql_bit", (object v) => Fn.Bit(v), true);
            c.CreateFunction("tsql_newid", () => Guid.NewGuid().ToString().ToUpperInvariant(), false);
            c.CreateFunction("tsql_isnumeric", (object v) => Fn.IsNumeric(v), true);
            // OBJECT_ID here gives 1 for any existing module, table, view or index and NULL
            // otherwise. SQL Server instead returns that object's own id and can filter by object
            // type. So only tests for NULL or NOT NULL on it behave as on SQL Server.
            c.CreateFunction("tsql_object_id", (object n) => Exists(Conv.ToStr(n)) ? (object)1L : null, false);
            c.CreateFunction("like", (string p, string v) => Fn.Like(p, v, null), true);
            c.CreateFunction("like", (string p, string v, string e) => Fn.Like(p, v, e), true);
        }
    }

    enum Flow { Normal, Return, Break, Continue }

    sealed class Ctx
    {
        public Scope S; public bool InProc, InFunc; public object Ret; public string ProcName;
        public List<string> Temp = new List<string>();
    }

    partial class Session
    {
        readonly Db db;
        public bool NoCount, FmtOnly, Browse;
        public int TranCount;
        public object LastIdentity;
        public long RowCount;

        void ResetSession()
        {
            if (db.TxnOwner == this) { db.Exec("ROLLBACK"); db.TxnOwner = null; }
            TranCount = 0; NoCount = FmtOnly = Browse = false; LastIdentity = null;
        }

        // ---------- transactions ----------
        void BeginTran()
        {
            if (TranCount == 0)
            {
                // Only one SQLite transaction exists for the whole database. A session that begins
                // a transaction while another session owns it starts none of its own. Its work
                // then commits or rolls back with the owner's. On SQL Server each session has its
                // own transaction.
                if (db.TxnOwner == null) { db.Exec("BEGIN"); db.TxnOwner = this; }
                TxnEnvChange(8);
            }
            TranCount++;
        }

        void CommitTran()
        {
            if (TranCount == 0) throw new TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            if (--TranCount > 0) return;
            if (db.TxnOwner == this) { db.TxnOwner = null; db.Exec("COMMIT"); }
            TxnEnvChange(9);
        }

        void RollbackTran()
        {
            if (TranCount == 0) throw new TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            TranCount = 0;
            if (db.TxnOwner == this) { db.TxnOwner = null; db.Exec("ROLLBACK"); }
            TxnEnvChange(10);
        }

        // ---------- requests ----------
        public void RunBatchText(string sql, Scope scope, bool inProc)
        {
            var script = db.Parse(sql);
            db.Current = this;
            foreach (var batch in script.Batches)
            {
                var ctx = new Ctx { S = scope, InProc = inProc };
                try { RunList(batch.Statements, ctx); }
                finally { DropTemps(ctx); }
            }
        }

        int CallRpc(string name, List<Arg> args)
        {
            db.Current = this;
            string proc = name.Substring(name.LastIndexOf('.') + 1).Trim('[', ']', ' ');
            if (proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                var scope = new Scope();
                var named = args.Skip(1).Where(a => a.Name.StartsWith("@")).ToList();
                foreach (var a in named) scope.Declare(a.Name, a.Type, a.Value);
                RunBatchText(Conv.ToStr(args[0].Value), scope, true);
                foreach (var a in named) if (a.Output) a.OutValue = scope.Vars[Translator.VarKey(a.Name)].Value;
                return 0;
            }
            var m = db.GetModule(proc, "P") ?? throw new TsqlError(2812, "Could not find stored procedure '" + name + "'.");
            return CallProc(m, args);
        }

        int CallProc(Module m, List<Arg> args)
        {
            var body = (ProcedureStatementBody)m.Parsed;
            var scope = new Scope();
            var bound = new List<(Arg, string)>();
            for (int i = 0; i < body.Parameters.Count; i++)
            {
                var p = body.Parameters[i];
                string pn = p.VariableName.Value, type = Translator.TypeName(p.DataType);
                var a = args.FirstOrDefault(x => string.Equals(x.Name, pn, StringComparison.OrdinalIgnoreCase))
                    ?? (i < args.Count && string.IsNullOrEmpty(args[i].Name) ? args[i] : null);
                object v;
                // An OUTPUT parameter with no default that the caller leaves out quietly gets NULL
                // here. SQL Server raises error 201 for it, as for any other parameter that has no
                // default.
                if (a != null && !a.IsDefault) v = a.Value;
                else if (p.Value != null) v = Eval(p.Value, new Ctx { S = new Scope() });
                else if (p.Modifier == ParameterModifier.Output) v = null;
                else throw new TsqlError(201, "Procedure or function '" + m.Name + "' expects parameter '" + pn + "', which was not supplied.");
                scope.Declare(pn, type, v);
                if (a != null) bound.Add((a, pn));
            }
            foreach (var a in args)
                if (!string.IsNullOrEmpty(a.Name) && !body.Parameters.Any(p => string.Equals(p.VariableName.Value, a.Name, StringComparison.OrdinalIgnoreCase)))
                    throw new TsqlError(8145, a.Name + " is not a parameter for procedure " + m.Name + ".");
            var ctx = new Ctx { S = scope, InProc = true, ProcName = m.Name };
            bool noCount = NoCount;
            try { RunList(body.StatementList?.Statements ?? new List<TSqlStatement>(), ctx); }
            finally { NoCount = noCount; DropTemps(ctx); }
            foreach (var (a, pn) in bound) if (a.Output) a.OutValue = scope.Vars[Translator.VarKey(pn)].Value;
            return ctx.Ret == null ? 0 : (int)Conv.ToLong(ctx.Ret);
        }

        // Called by SQLite when a query uses a scalar user function.
        public object CallFunction(string name, object[] args)
        {
            var m = db.GetModule(name, "F");
            var body = (FunctionStatementBody)m.Parsed;
            var scope = new Scope();
            for (int i = 0; i < body.Parameters.Count; i++)
                scope.Declare(body.Parameters[i].VariableName.Value, Translator.TypeName(body.Parameters[i].DataType), i < args.Length ? args[i] : null);
            var ctx = new Ctx { S = scope, InProc = true, InFunc = true, ProcName = m.Name };
            RunList(body.StatementList.Statements, ctx);
            return Conv.ToType(ctx.Ret, m.Hints);
        }

        void DropTemps(Ctx c) { foreach (var t in c.Temp) db.Exec("DROP TABLE IF EXISTS temp." + Translator.Q(t)); c.Temp.Clear(); }

        Flow RunList(IEnumerable<TSqlStatement> list, Ctx c)
        {
            foreach (var s in list) { var f = Exec(s, c); if (f != Flow.Normal) return f; }
            return Flow.Normal;
        }

        object Bind(string name, Ctx c)
        {
            if (name.StartsWith("@v_")) return c.S.Vars[name.Substring(3)].Value;
            return name switch
            {
                "@g_scopeidentity" => c.S.Identity, "@g_identity" => LastIdentity, "@g_rowcount" => RowCount,
                "@g_trancount" => (long)TranCount, "@g_errormessage" => c.S.ErrorMessage, "@g_errornumber" => c.S.ErrorNumber,
                _ => throw new TsqlError(137, "Must declare the scalar variable \"" + name + "\".")
            };
        }

        List<object[]> Query(string sql, Ctx c, out string[] names, out string[] decl) => db.Run(sql, n => Bind(n, c), out names, out decl);

        object Eval(ScalarExpression e, Ctx c)
        {
            var rows = Query("SELECT " + new Translator(db, c.S).Expr(e), c, out _, out _);
            return rows[0][0];
        }

        bool Test(BooleanExpression b, Ctx c)
        {
            var rows = Query("SELECT CASE WHEN " + new Translator(db, c.S).Bool(b) + " THEN 1 ELSE 0 END", c, out _, out _);
            return (long)rows[0][0] == 1;
        }

        void Assign(Ctx c, string name, object value)
        {
            if (!c.S.Vars.TryGetValue(Translator.VarKey(name), out var v)) throw new TsqlError(137, "Must declare the scalar variable \"" + name + "\".");
            v.Value = Conv.ToType(value, v.Type);
        }

        void DoneAfter(Ctx c, ushort cmd, long count)
        {
            RowCount = count;
            if (c.InFunc) return;
            Done(c.InProc ? (byte)0xFF : (byte)0xFD, (ushort)(NoCount ? 0x01 : 0x11), cmd, count);
        }

        Flow Exec(TSqlStatement s, Ctx c)
        {
            var tr = new Translator(db, c.S);
            if (FmtOnly && s is DataModificationStatement) return Flow.Normal;
            switch (s)
            {
                case SelectStatement sel: return Select(sel, c, tr);
                case InsertStatement ins:
                    {
                        string sql = tr.Insert(ins.InsertSpecification, out string table);
                        Query(sql, c, out _, out _);
                        long n = db.Changes;
                        var ti = db.GetTable(c.S.TableVar(table) ?? table);
                        if (ti?.Identity != null && n > 0) c.S.Identity = LastIdentity = db.LastRowId;
                        DoneAfter(c, 0xC3, n);
                        return Flow.Normal;
                    }
                case UpdateStatement up: Query(tr.Update(up.UpdateSpecification), c, out _, out _); DoneAfter(c, 0xC5, db.Changes); return Flow.Normal;
                case DeleteStatement del: Query(tr.Delete(del.DeleteSpecification), c, out _, out _); DoneAfter(c, 0xC4, db.Changes); return Flow.Normal;
                case MergeStatement me: Merge(tr.Merge(me.MergeSpecification), me.MergeSpecification, c); return Flow.Normal;
                case DeclareVariableStatement d:
                    foreach (var v in d.Declarations)
                    {
                        c.S.Declare(v.VariableName.Value, Translator.TypeName(v.DataType));
                        if (v.Value != null) Assign(c, v.VariableName.Value, Eval(v.Value, c));
                    }
                    return Flow.Normal;
                case DeclareTableVariableStatement dt:
                    {
                        string name = dt.Body.VariableName.Value, table = name + "#" + Guid.NewGuid().ToString("N").Substring(0, 8);
                        db.Exec(tr.CreateTable("#" + table, dt.Body.Definition, out _, out _));
                        (c.S.TableVars ??= new Dictionary<string, string>())[name.ToLowerInvariant()] = "#" + table;
                        c.Temp.Add("#" + table);
                        return Flow.Normal;
                    }
                case SetVariableStatement sv:
                    {
                        var val = Eval(sv.Expression, c);
                        if (sv.AssignmentKind != AssignmentKind.Equals)
                        {
                            var cur = c.S.Vars[Translator.VarKey(sv.Variable.Name)].Value;
                            val = sv.AssignmentKind switch
                            {
                                AssignmentKind.AddEquals => Fn.Add(cur, val),
                                AssignmentKind.SubtractEquals => Conv.Norm(cur) == null || val == null ? null : (object)(Conv.ToDouble(cur) - Conv.ToDouble(val)),
                                AssignmentKind.MultiplyEquals => Conv.Norm(cur) == null || val == null ? null : (object)(Conv.ToDouble(cur) * Conv.ToDouble(val)),
                                _ => throw new TsqlError(50000, "Unsupported assignment")
                            };
                        }
                        Assign(c, sv.Variable.Name, val);
                        return Flow.Normal;
                    }
                case IfStatement i:
                    if (Test(i.Predicate, c)) return Exec(i.ThenStatement, c);
                    return i.ElseStatement != null ? Exec(i.ElseStatement, c) : Flow.Normal;
                case WhileStatement w:
                    while (Test(w.Predicate, c))
                    {
                        var f = Exec(w.Statement, c);
                        if (f == Flow.Break) break;
                        if (f == Flow.Return) return f;
                    }
                    return Flow.Normal;
                case BreakStatement _: return Flow.Break;
                case ContinueStatement _: return Flow.Continue;
                case BeginEndBlockStatement b: return RunList(b.StatementList.Statements, c);
                case ReturnStatement r: c.Ret = r.Expression == null ? null : Eval(r.Expression, c); return Flow.Return;
                case ExecuteStatement ex: ExecProc(ex.ExecuteSpecification, c); return Flow.Normal;
                case TryCatchStatement tc:
                    try { return RunList(tc.TryStatements.Statements, c); }
                    catch (Exception e)
                    {
                        c.S.ErrorMessage = e.Message; c.S.ErrorNumber = (e as TsqlError)?.Number ?? 50000;
                        return RunList(tc.CatchStatements.Statements, c);
                    }
                case RaiseErrorStatement re:
                    {
                        string msg = Conv.ToStr(Eval(re.FirstParameter, c));
                        var args = re.OptionalParameters.Select(p => Conv.ToStr(Eval(p, c))).ToList();
                        int k = 0;
                        // Only the %s, %d, %i and %u placeholders are replaced, in order. Their
                        // flags, width and precision are dropped rather than applied. A
                        // placeholder with no argument left becomes an empty string, and other
                        // placeholders stay as literal text.
                        msg = System.Text.RegularExpressions.Regex.Replace(msg, "%[-+ 0#]*\\d*[sdiu]", _ => k < args.Count ? args[k++] : "");
                        byte sev = (byte)Conv.ToLong(Eval(re.SecondParameter, c));
                        // With severity 10 or less, SQL Server sends the message to the client as
                        // an informational message. This stub sends nothing and simply goes on
                        // with the next statement.
                        if (sev <= 10) return Flow.Normal;
                        throw new TsqlError(50000, msg, sev);
                    }
                case ThrowStatement th:
                    if (th.Message == null) throw new TsqlError((int)c.S.ErrorNumber, c.S.ErrorMessage ?? "");
                    throw new TsqlError((int)Conv.ToLong(Eval(th.ErrorNumber, c)), Conv.ToStr(Eval(th.Message, c)));
                case BeginTransactionStatement _: BeginTran(); return Flow.Normal;
                case CommitTransactionStatement _: CommitTran(); return Flow.Normal;
                case RollbackTransactionStatement _: RollbackTran(); return Flow.Normal;
                // SAVE TRANSACTION sets no savepoint here. A later ROLLBACK TRANSACTION that names
                // the savepoint still goes through RollbackTran. That rolls back the whole
                // transaction and sets the count to zero, where SQL Server would undo only back to
                // the savepoint.
                case SaveTransactionStatement _: return Flow.Normal;
                case PredicateSetStatement ps:
                    if ((ps.Options & SetOptions.NoCount) != 0) NoCount = ps.IsOn;
                    if ((ps.Options & SetOptions.FmtOnly) != 0) FmtOnly = ps.IsOn;
                    if ((ps.Options & SetOptions.NoBrowsetable) != 0) Browse = ps.IsOn;
                    return Flow.Normal;
                // These statements are accepted but have no effect. PRINT sends no message, USE
                // switches no database, and SET IDENTITY_INSERT changes no rule on explicit
                // identity values. The isolation level and the other SET options are ignored,
                // whereas SQL Server applies each of them.
                case SetTransactionIsolationLevelStatement _: case SetIdentityInsertStatement _: case UseStatement _:
                case PrintStatement _: case SetCommandStatement _: case SetOnOffStatement _:
                    return Flow.Normal;
                // TRUNCATE TABLE runs as a plain DELETE, so the identity counter is not reset. SQL
                // Server's TRUNCATE TABLE resets the identity to its seed. Rows inserted
                // afterwards therefore continue numbering where the old ones stopped.
                case TruncateTableStatement t: Query("DELETE FROM " + Translator.Q(Translator.Name(t.TableName)), c, out _, out _); return Flow.Normal;
                default:
                    Ddl(s, c, tr);
                    return Flow.Normal;
            }
        }

        Flow Select(SelectStatement sel, Ctx c, Translator tr)
        {
            var qs = sel.QueryExpression as QuerySpecification;
            if (qs != null && qs.SelectElements.Any(e => e is SelectSetVariable))
            {
                var rows = Query(tr.Select(sel, out _), c, out _, out _);
                var vars = qs.SelectElements.Cast<SelectSetVariable>().ToList();
                foreach (var row in rows)
                    for (int i = 0; i < vars.Count; i++)
                    {
                        object v = row[i];
                        if (vars[i].AssignmentKind == AssignmentKind.AddEquals) v = Fn.Add(c.S.Vars[Translator.VarKey(vars[i].Variable.Name)].Value, v);
                        Assign(c, vars[i].Variable.Name, v);
                    }
                RowCount = rows.Count;
                return Flow.Normal;
            }
            string sql = tr.Select(sel, out var hints);
            db.WantOrigins = Browse; db.Origins = null;
            List<object[]> res; string[] names, decl;
            try { res = Query(sql, c, out names, out decl); }
            finally { db.WantOrigins = false; }
            if (sel.Into != null) { db.Invalidate(); DoneAfter(c, 0xC3, db.Changes); return Flow.Normal; }
            if (c.InFunc) return Flow.Normal;
            var types = new string[names.Length];
            for (int i = 0; i < names.Length; i++)
            {
                // Without a declared type or a usable hint, a column's type is guessed from the
                // values returned. The guess is int when there are no rows or the column holds
                // only NULLs. SQL Server reports the expression's own type even for an empty
                // result.
                types[i] = SqlTypes.FromDecl(decl[i]) ?? (hints != null && hints.Count == names.Length ? hints[i] : null) ?? FromValues(res, i);
                if (names[i].StartsWith("__col")) names[i] = "";
            }
            if (FmtOnly) res.Clear();
            SendResult(names, types, res, Browse ? BrowseInfo(db.Origins) : null);
            DoneAfter(c, 0xC1, res.Count);
            return Flow.Normal;
        }

        // For each column: its base table, base column and whether it is part of the key or the identity.
        (string Table, string Column, bool Key, bool Identity)[] BrowseInfo((string Table, string Column)[] origins)
        {
            if (origins == null) return null;
            return origins.Select(o =>
            {
                if (o.Table == null) return (null, null, false, false);
                var pk = db.Run("SELECT pk FROM pragma_table_info(@t) WHERE name = @c COLLATE NOCASE", p => p == "@t" ? o.Table : o.Column, out _, out _);
                var ti = db.GetTable(o.Table);
                bool id = ti?.Identity != null && string.Equals(ti.Identity, o.Column, StringComparison.OrdinalIgnoreCase);
                return (o.Table, o.Column, pk.Count > 0 && (long)pk[0][0] > 0, id);
            }).ToArray();
        }

        static string FromValues(List<object[]> rows, int i)
        {
            string t = null;
            foreach (var r in rows)
                switch (r[i])
                {
                    case string _: return "nvarchar(max)";
                    case byte[] _: return "varbinary(max)";
                    case double _: t = "float"; break;
                    case long l: if (t != "float") t = t == "bigint" || l > int.MaxValue || l < int.MinValue ? "bigint" : "int"; break;
                }
            return t ?? "int";
        }

        void Merge(Translator.MergePlan plan, MergeSpecification spec, Ctx c)
        {
            var pending = plan.InsertQuery != null ? Query(plan.InsertQuery, c, out _, out _) : new List<object[]>();
            long n = 0;
            foreach (var sql in plan.Changes) { Query(sql, c, out _, out _); n += db.Changes; }
            if (pending.Count > 0)
            {
                var table = Translator.Name(((NamedTableReference)spec.Target).SchemaObject);
                var ti = db.GetTable(db.ViewBase(table)?.Table ?? table);
                foreach (var row in pending)
                {
                    string sql = plan.InsertHead + " VALUES (" + string.Join(", ", row.Select((_, i) => "@p" + i)) + ")";
                    db.Run(sql, p => row[int.Parse(p.Substring(2))], out _, out _);
                    n++;
                    if (ti?.Identity != null) c.S.Identity = LastIdentity = db.LastRowId;
                }
            }
            DoneAfter(c, 0xC5, n);
        }

        void ExecProc(ExecuteSpecification spec, Ctx c)
        {
            if (spec.ExecutableEntity is ExecutableStringList sl)
            {
                string text = string.Concat(sl.Strings.Select(x => Conv.ToStr(Eval(x, c))));
                RunBatchText(text, new Scope(), true);
                return;
            }
            var pr = (ExecutableProcedureReference)spec.ExecutableEntity;
            string name = Translator.Name(pr.ProcedureReference.ProcedureReference.Name);
            var args = pr.Parameters.Select(p => new Arg
            {
                Name = p.Variable?.Name ?? "",
                Output = p.IsOutput,
                IsDefault = p.ParameterValue is DefaultLiteral,
                Value = p.ParameterValue is DefaultLiteral ? null : Eval(p.ParameterValue, c),
                TargetVar = p.IsOutput && p.ParameterValue is VariableReference vr ? vr.Name : null
            }).ToList();
            int ret;
            if (name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase))
            {
                var scope = new Scope();
                var decls = args.Count > 1 ? Conv.ToStr(args[1].Value) : "";
                if (!string.IsNullOrEmpty(decls))
                {
                    var d = (DeclareVariableStatement)db.Parse("DECLARE " + decls).Batches[0].Statements[0];
                    foreach (var v in d.Declarations)
                        scope.Declare(v.VariableName.Value, Translator.TypeName(v.DataType), args.FirstOrDefault(a => string.Equals(a.Name, v.VariableName.Value, StringComparison.OrdinalIgnoreCase))?.Value);
                }
                RunBatchText(Conv.ToStr(args[0].Value), scope, true);
                foreach (var a in args.Skip(2)) if (a.Output) a.OutValue = scope.Vars[Translator.VarKey(a.Name)].Value;
                ret = 0;
            }
            else ret = CallProc(db.GetModule(name, "P") ?? throw new TsqlError(2812, "Could not find stored procedure '" + name + "'."), args);
            foreach (var a in args) if (a.TargetVar != null) Assign(c, a.TargetVar, a.OutValue);
            if (spec.Variable != null) Assign(c, spec.Variable.Name, (long)ret);
        }

        void Ddl(TSqlStatement s, Ctx c, Translator tr)
        {
            switch (s)
            {
                case CreateTableStatement ct:
                    {
                        string name = Translator.Name(ct.SchemaObjectName);
                        db.Exec(tr.CreateTable(name, ct.Definition, out string identity, out long seed));
                        if (identity != null && seed != 1)
                            db.Run("INSERT INTO sqlite_sequence (name, seq) VALUES (@n, @s)", p => p == "@n" ? name : (object)(seed - 1), out _, out _);
                        break;
                    }
                case ViewStatementBody cv:
                    {
                        string name = Translator.Name(cv.SchemaObjectName);
                        var sel = cv.SelectStatement;
                        string sql = tr.Select(sel, out var hints);
                        var cols = cv.Columns.Count > 0 ? "(" + string.Join(", ", cv.Columns.Select(x => Translator.Q(x.Value))) + ")" : "";
                        db.Exec("DROP VIEW IF EXISTS " + Translator.Q(name));
                        db.Exec("CREATE VIEW " + Translator.Q(name) + cols + " AS " + sql);
                        db.SaveModule(name, "V", Translator.Text(s), hints == null ? null : string.Join("|", hints.Select(h => h ?? "")));
                        break;
                    }
                case ProcedureStatementBody p:
                    db.SaveModule(Translator.Name(p.ProcedureReference.Name), "P", Translator.Text(s), null);
                    break;
                case FunctionStatementBody f:
                    {
                        var rt = f.ReturnType as ScalarFunctionReturnType ?? throw new TsqlError(50000, "The SQL Server stand-in supports only scalar functions");
                        db.SaveModule(Translator.Name(f.Name), "F", Translator.Text(s), Translator.TypeName(rt.DataType));
                        break;
                    }
                case CreateIndexStatement ci:
                    {
                        string table = Translator.Name(ci.OnName);
                        db.Exec("CREATE " + (ci.Unique ? "UNIQUE " : "") + "INDEX IF NOT EXISTS " + Translator.Q(table + "_" + ci.Name.Value) + " ON " + Translator.Q(table)
                            + " (" + string.Join(", ", ci.Columns.Select(x => Translator.Q(x.Column.MultiPartIdentifier.Identifiers.Last().Value))) + ")");
                        break;
                    }
                case AlterTableAddTableElementStatement at:
                    {
                        string table = Translator.Name(at.SchemaObjectName);
                        foreach (var cd in at.Definition.ColumnDefinitions)
                            db.Exec("ALTER TABLE " + Translator.Q(table) + " ADD COLUMN " + tr.ColumnDef(table, cd));
                        foreach (var k in at.Definition.TableConstraints)
                            if (k is UniqueConstraintDefinition u)
                                db.Exec("CREATE UNIQUE INDEX IF NOT EXISTS " + Translator.Q(table + "_" + (u.ConstraintIdentifier?.Value ?? Guid.NewGuid().ToString("N"))) + " ON " + Translator.Q(table)
                                    + " (" + string.Join(", ", u.Columns.Select(x => Translator.Q(x.Column.MultiPartIdentifier.Identifiers.Last().Value))) + ")");
                            else if (k is DefaultConstraintDefinition dc && dc.Column != null)
                                SetDefault(table, dc.Column.Value, tr.Expr(dc.Expression));
                        break;
                    }
                case AlterTableStatement _: break;   // foreign keys and checks are not enforced here
                case DropTableStatement d: foreach (var o in d.Objects) db.Exec("DROP TABLE IF EXISTS " + Translator.Q(Translator.Name(o))); break;
                case DropViewStatement d:
                    foreach (var o in d.Objects) { db.Exec("DROP VIEW IF EXISTS " + Translator.Q(Translator.Name(o))); db.DropModule(Translator.Name(o)); }
                    break;
                case DropProcedureStatement d: foreach (var o in d.Objects) db.DropModule(Translator.Name(o)); break;
                case DropFunctionStatement d: foreach (var o in d.Objects) db.DropModule(Translator.Name(o)); break;
                // DROP INDEX does nothing here, so the SQLite index, including any uniqueness it
                // enforces, stays in place. SQL Server removes the index.
                case DropIndexStatement _: break;
                default: throw new TsqlError(50000, "The SQL Server stand-in does not support " + s.GetType().Name + ": " + Translator.Text(s));
            }
            db.Invalidate();
        }

        // ALTER TABLE ... ADD DEFAULT ... FOR col: SQLite keeps defaults in the table's definition, so it is rewritten.
        void SetDefault(string table, string col, string expr)
        {
            var rows = db.Run("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", _ => table, out _, out _);
            if (rows.Count == 0) throw new TsqlError(4902, "Cannot find the object \"" + table + "\".");
            string sql = (string)rows[0][0];
            string key = Translator.Q(col);
            int at = sql.IndexOf(key, StringComparison.OrdinalIgnoreCase);
            if (at < 0) throw new TsqlError(1752, "Column '" + col + "' does not exist in table " + table + ".");
            int depth = 0, end = at + key.Length;
            for (; end < sql.Length; end++)
            {
                char ch = sql[end];
                if (ch == '(') depth++;
                else if (ch == ')') { if (depth == 0) break; depth--; }
                else if (ch == ',' && depth == 0) break;
            }
            string newSql = sql.Substring(0, end) + " DEFAULT (" + expr + ")" + sql.Substring(end);
            string tmp = "__rebuild_" + table;
            db.Exec(newSql.Replace("CREATE TABLE " + Translator.Q(table), "CREATE TABLE " + Translator.Q(tmp)).Replace("CREATE TABLE \"" + table, "CREATE TABLE \"" + tmp));
            db.Exec("INSERT INTO " + Translator.Q(tmp) + " SELECT * FROM " + Translator.Q(table));
            db.Exec("DROP TABLE " + Translator.Q(table));
            db.Exec("PRAGMA legacy_alter_table=ON");
            db.Exec("ALTER TABLE " + Translator.Q(tmp) + " RENAME TO " + Translator.Q(table));
            db.Exec("PRAGMA legacy_alter_table=OFF");
        }
    }
}
