// Stand-in for SQL Server for this project's runs and tests: turns parsed T-SQL (ScriptDom) into
// SQLite SQL, and infers the T-SQL types of expressions so that results go back with SQL Server's types.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Microsoft.SqlServer.TransactSql.ScriptDom;

namespace SqlServerStandIn
{
    sealed class TableInfo
    {
        public string Name; public bool IsView; public string Identity;
        public List<string> Cols = new List<string>(); public List<string> Types = new List<string>();
        int Find(string c) => Cols.FindIndex(x => string.Equals(x, c, StringComparison.OrdinalIgnoreCase));
        public bool Has(string c) => Find(c) >= 0;
        public string TypeOf(string c) { int i = Find(c); return i < 0 ? null : Types[i]; }
    }

    sealed class Translator
    {
        readonly Db db; readonly Scope scope;
        readonly List<List<(string Key, TableInfo Ti)>> from = new List<List<(string, TableInfo)>>();
        readonly Dictionary<string, TableInfo> ctes = new Dictionary<string, TableInfo>(StringComparer.OrdinalIgnoreCase);
        int colN;
        bool qualify;   // UPDATE ... FROM: qualify bare column names so they are not ambiguous

        public Translator(Db db, Scope scope) { this.db = db; this.scope = scope; }

        public static string Q(string id) => "\"" + id.TrimEnd().Replace("\"", "\"\"") + "\"";
        static string Lit(string s) => "'" + s.Replace("'", "''") + "'";
        public static string Name(SchemaObjectName n) => n.BaseIdentifier.Value.TrimEnd();
        static bool Eq(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);
        static TsqlError Unsupported(TSqlFragment f) => new TsqlError(50000, "The SQL Server stand-in does not support " + f.GetType().Name + ": " + Text(f));
        public static string Text(TSqlFragment f)
        {
            if (f?.ScriptTokenStream == null) return "";
            var sb = new StringBuilder();
            for (int i = f.FirstTokenIndex; i <= f.LastTokenIndex; i++) sb.Append(f.ScriptTokenStream[i].Text);
            return sb.ToString();
        }

        TableInfo Table(string name)
        {
            if (ctes.TryGetValue(name, out var t)) return t;
            var tv = scope?.TableVar(name);
            return db.GetTable(tv ?? name);
        }

        // ---------- queries ----------
        public string Select(SelectStatement s, out List<string> hints)
        {
            string with = Ctes(s.WithCtesAndXmlNamespaces);
            hints = InferCols(s.QueryExpression)?.Types;
            string q = with + QueryText(s.QueryExpression);
            if (s.Into != null)
            {
                string n = Name(s.Into);
                q = "CREATE " + (n.StartsWith("#") ? "TEMP " : "") + "TABLE " + Q(n) + " AS " + q;
            }
            return q;
        }

        string Ctes(WithCtesAndXmlNamespaces w)
        {
            if (w == null || w.CommonTableExpressions.Count == 0) return "";
            var parts = new List<string>();
            foreach (var c in w.CommonTableExpressions)
            {
                var ti = InferCols(c.QueryExpression) ?? new TableInfo();
                if (c.Columns.Count > 0) ti.Cols = c.Columns.Select(x => x.Value).ToList();
                string txt = Q(c.ExpressionName.Value) + (c.Columns.Count > 0 ? "(" + string.Join(", ", c.Columns.Select(x => Q(x.Value))) + ")" : "") + " AS (" + QueryText(c.QueryExpression) + ")";
                ctes[c.ExpressionName.Value] = ti;
                parts.Add(txt);
            }
            return "WITH " + string.Join(", ", parts) + " ";
        }

        public string QueryText(QueryExpression q)
        {
            switch (q)
            {
                case QuerySpecification qs: return Spec(qs);
                case QueryParenthesisExpression p:
                    if (p.OrderByClause == null && p.OffsetClause == null) return QueryText(p.QueryExpression);
                    return "SELECT * FROM (" + QueryText(p.QueryExpression) + ")" + OrderBy(p.OrderByClause, true) + Offset(p.OffsetClause);
                case BinaryQueryExpression b:
                    string op = b.BinaryQueryExpressionType switch
                    {
                        BinaryQueryExpressionType.Union => b.All ? " UNION ALL " : " UNION ",
                        BinaryQueryExpressionType.Except => " EXCEPT ",
                        _ => " INTERSECT "
                    };
                    return Compound(b.FirstQueryExpression) + op + Compound(b.SecondQueryExpression) + OrderBy(b.OrderByClause, true) + Offset(b.OffsetClause);
            }
            throw Unsupported(q);
        }

        string Compound(QueryExpression q)
        {
            if (q is QuerySpecification qs && qs.TopRowFilter == null && qs.OrderByClause == null) return Spec(qs);
            if (q is QueryParenthesisExpression p && p.OrderByClause == null) return Compound(p.QueryExpression);
            if (q is BinaryQueryExpression b && b.OrderByClause == null) return QueryText(b);
            return "SELECT * FROM (" + QueryText(q) + ")";
        }

        string Spec(QuerySpecification qs)
        {
            from.Add(BuildFrom(qs.FromClause?.TableReferences));
            try
            {
                var sb = new StringBuilder("SELECT ");
                if (qs.UniqueRowFilter == UniqueRowFilter.Distinct) sb.Append("DISTINCT ");
                sb.Append(string.Join(", ", qs.SelectElements.Select(Element)));
                if (qs.FromClause != null) sb.Append(" FROM ").Append(string.Join(", ", qs.FromClause.TableReferences.Select(TableRef)));
                if (qs.WhereClause != null) sb.Append(" WHERE ").Append(Bool(qs.WhereClause.SearchCondition));
                if (qs.GroupByClause != null)
                    sb.Append(" GROUP BY ").Append(string.Join(", ", qs.GroupByClause.GroupingSpecifications.Select(g =>
                        g is ExpressionGroupingSpecification eg ? Expr(eg.Expression) : throw Unsupported(g))));
                if (qs.HavingClause != null) sb.Append(" HAVING ").Append(Bool(qs.HavingClause.SearchCondition));
                sb.Append(OrderBy(qs.OrderByClause, false));
                if (qs.TopRowFilter != null)
                {
                    var t = qs.TopRowFilter;
                    // TOP n becomes a plain LIMIT, so WITH TIES adds no tied rows, and PERCENT is
                    // accepted only as 100; SQL Server honours WITH TIES and any percentage.
                    if (!t.Percent) sb.Append(" LIMIT ").Append(Expr(t.Expression));
                    else if (!(Strip(t.Expression) is Literal l && l.Value == "100")) throw Unsupported(t);
                }
                sb.Append(Offset(qs.OffsetClause));
                return sb.ToString();
            }
            finally { from.RemoveAt(from.Count - 1); }
        }

        static ScalarExpression Strip(ScalarExpression e) => e is ParenthesisExpression p ? Strip(p.Expression) : e;

        string Offset(OffsetClause o) => o == null ? "" : " LIMIT " + (o.FetchExpression != null ? Expr(o.FetchExpression) : "-1") + " OFFSET " + Expr(o.OffsetExpression);

        string OrderBy(OrderByClause o, bool compound)
        {
            if (o == null) return "";
            return " ORDER BY " + string.Join(", ", o.OrderByElements.Select(e =>
                (compound && e.Expression is ColumnReferenceExpression c ? Q(c.MultiPartIdentifier.Identifiers.Last().Value) : Expr(e.Expression))
                + (e.SortOrder == SortOrder.Descending ? " DESC" : "")));
        }

        string Element(SelectElement e)
        {
            switch (e)
            {
                case SelectScalarExpression se:
                    string x = Expr(se.Expression);
                    if (se.ColumnName != null) return x + " AS " + Q(se.ColumnName.Value);
                    if (se.Expression is ColumnReferenceExpression) return x;
                    return x + " AS " + Q("__col" + colN++);
                case SelectStarExpression st:
                    return st.Qualifier == null ? "*" : Q(st.Qualifier.Identifiers.Last().Value) + ".*";
                case SelectSetVariable sv:
                    return Expr(sv.Expression);
            }
            throw Unsupported(e);
        }

        List<(string, TableInfo)> BuildFrom(IList<TableReference> refs)
        {
            var list = new List<(string, TableInfo)>();
            if (refs != null) foreach (var r in refs) Collect(r, list);
            return list;
        }

        void Collect(TableReference t, List<(string, TableInfo)> list)
        {
            switch (t)
            {
                case NamedTableReference n: list.Add((n.Alias?.Value ?? Name(n.SchemaObject), Table(Name(n.SchemaObject)))); break;
                case VariableTableReference v: list.Add((v.Alias?.Value ?? v.Variable.Name, Table(v.Variable.Name))); break;
                case QualifiedJoin j: Collect(j.FirstTableReference, list); Collect(j.SecondTableReference, list); break;
                case UnqualifiedJoin u: Collect(u.FirstTableReference, list); Collect(u.SecondTableReference, list); break;
                case JoinParenthesisTableReference p: Collect(p.Join, list); break;
                case QueryDerivedTable d:
                    {
                        var ti = InferCols(d.QueryExpression);
                        if (ti != null && d.Columns.Count > 0) ti.Cols = d.Columns.Select(c => c.Value).ToList();
                        list.Add((d.Alias.Value, ti));
                        break;
                    }
                case InlineDerivedTable d:
                    {
                        var ti = new TableInfo { Cols = d.Columns.Select(c => c.Value).ToList() };
                        ti.Types = d.RowValues[0].ColumnValues.Select(TypeOf).ToList();
                        list.Add((d.Alias.Value, ti));
                        break;
                    }
                default: list.Add(("", null)); break;
            }
        }

        string TableRef(TableReference t)
        {
            switch (t)
            {
                case NamedTableReference n:
                    {
                        string name = Name(n.SchemaObject), tv = scope?.TableVar(name);
                        return Q(tv ?? name) + (n.Alias != null ? " AS " + Q(n.Alias.Value) : "");
                    }
                case VariableTableReference v:
                    return Q(scope?.TableVar(v.Variable.Name) ?? throw new TsqlError(1087, "Must declare the table variable \"" + v.Variable.Name + "\".")) + " AS " + Q(v.Alias?.Value ?? v.Variable.Name);
                case QualifiedJoin j:
                    {
                        string kw = j.QualifiedJoinType switch
                        {
                            QualifiedJoinType.Inner => " INNER JOIN ", QualifiedJoinType.LeftOuter => " LEFT JOIN ",
                            QualifiedJoinType.RightOuter => " RIGHT JOIN ", _ => " FULL JOIN "
                        };
                        string second = TableRef(j.SecondTableReference);
                        if (j.SecondTableReference is JoinTableReference) second = "(" + second + ")";
                        return TableRef(j.FirstTableReference) + kw + second + " ON " + Bool(j.SearchCondition);
                    }
                case UnqualifiedJoin u when u.UnqualifiedJoinType == UnqualifiedJoinType.CrossJoin:
                    return TableRef(u.FirstTableReference) + " CROSS JOIN " + TableRef(u.SecondTableReference);
                case JoinParenthesisTableReference p: return "(" + TableRef(p.Join) + ")";
                case QueryDerivedTable d:
                    {
                        string inner = QueryText(d.QueryExpression);
                        if (d.Columns.Count > 0) inner = "WITH \"__d\"(" + string.Join(", ", d.Columns.Select(c => Q(c.Value))) + ") AS (" + inner + ") SELECT * FROM \"__d\"";
                        return "(" + inner + ") AS " + Q(d.Alias.Value);
                    }
                case InlineDerivedTable d:
                    return "(WITH \"__d\"(" + string.Join(", ", d.Columns.Select(c => Q(c.Value))) + ") AS (VALUES "
                        + string.Join(", ", d.RowValues.Select(r => "(" + string.Join(", ", r.ColumnValues.Select(Expr)) + ")"))
                        + ") SELECT * FROM \"__d\") AS " + Q(d.Alias.Value);
            }
            // Other sources, such as CROSS APPLY, OUTER APPLY or a table-valued function, throw
            // here, while SQL Server runs them.
            throw Unsupported(t);
        }

        // Column names and T-SQL types of a query's result, or null when they cannot be known.
        public TableInfo InferCols(QueryExpression q)
        {
            switch (q)
            {
                case QueryParenthesisExpression p: return InferCols(p.QueryExpression);
                case BinaryQueryExpression b:
                    {
                        // A column whose branches differ in type takes its type from the values (SQL Server takes the higher one).
                        var ti = InferCols(b.FirstQueryExpression); var other = InferCols(b.SecondQueryExpression);
                        if (ti != null && other != null && other.Types.Count == ti.Types.Count)
                            for (int i = 0; i < ti.Types.Count; i++) if (ti.Types[i] != other.Types[i]) ti.Types[i] = null;
                        return ti;
                    }
                case QuerySpecification qs:
                    var list = BuildFrom(qs.FromClause?.TableReferences);
                    from.Add(list);
                    try
                    {
                        var ti = new TableInfo();
                        foreach (var e in qs.SelectElements)
                        {
                            if (e is SelectScalarExpression se)
                            {
                                ti.Cols.Add(se.ColumnName?.Value ?? (se.Expression is ColumnReferenceExpression c ? c.MultiPartIdentifier.Identifiers.Last().Value : ""));
                                ti.Types.Add(TypeOf(se.Expression));
                            }
                            else if (e is SelectStarExpression st)
                            {
                                var src = st.Qualifier == null ? list : list.Where(x => Eq(x.Item1, st.Qualifier.Identifiers.Last().Value)).ToList();
                                foreach (var (_, t) in src)
                                {
                                    if (t == null) return null;
                                    ti.Cols.AddRange(t.Cols); ti.Types.AddRange(t.Types);
                                }
                            }
                            else return null;
                        }
                        return ti;
                    }
                    finally { from.RemoveAt(from.Count - 1); }
            }
            return null;
        }

        // ---------- scalar expressions ----------
        public string Expr(ScalarExpression e)
        {
            switch (e)
            {
                case ColumnReferenceExpression c: return Column(c);
                case IntegerLiteral i: return i.Value;
                case NumericLiteral n: return n.Value;
                case RealLiteral r: return r.Value;
                case MoneyLiteral m: return m.Value.TrimStart('$');
                case StringLiteral s: return Lit(s.Value);
                case NullLiteral _: return "NULL";
                case BinaryLiteral b: return "X'" + b.Value.Substring(2) + "'";
                case VariableReference v: return Var(v.Name);
                case GlobalVariableExpression g: return Global(g.Name);
                case ParenthesisExpression p: return "(" + Expr(p.Expression) + ")";
                case UnaryExpression u:
                    return u.UnaryExpressionType switch
                    {
                        UnaryExpressionType.Negative => "-(" + Expr(u.Expression) + ")",
                        UnaryExpressionType.BitwiseNot => "~(" + Expr(u.Expression) + ")",
                        _ => Expr(u.Expression)
                    };
                case BinaryExpression b: return Binary(b);
                case FunctionCall f: return Function(f);
                case LeftFunctionCall l: return "substr(" + Expr(l.Parameters[0]) + ", 1, " + Expr(l.Parameters[1]) + ")";
                case RightFunctionCall r: return "tsql_right(" + Expr(r.Parameters[0]) + ", " + Expr(r.Parameters[1]) + ")";
                case CastCall c: return Cast(c.DataType, c.Parameter, null);
                case ConvertCall c: return Cast(c.DataType, c.Parameter, c.Style);
                case TryCastCall c: return Cast(c.DataType, c.Parameter, null);
                case TryConvertCall c: return Cast(c.DataType, c.Parameter, c.Style);
                case SearchedCaseExpression s:
                    return "CASE" + string.Concat(s.WhenClauses.Select(w => " WHEN " + Bool(w.WhenExpression) + " THEN " + Expr(w.ThenExpression)))
                        + (s.ElseExpression != null ? " ELSE " + Expr(s.ElseExpression) : "") + " END";
                case SimpleCaseExpression s:
                    return "CASE " + Expr(s.InputExpression) + string.Concat(s.WhenClauses.Select(w => " WHEN " + Expr(w.WhenExpression) + " THEN " + Expr(w.ThenExpression)))
                        + (s.ElseExpression != null ? " ELSE " + Expr(s.ElseExpression) : "") + " END";
                case IIfCall i: return "CASE WHEN " + Bool(i.Predicate) + " THEN " + Expr(i.ThenExpression) + " ELSE " + Expr(i.ElseExpression) + " END";
                case CoalesceExpression c: return "coalesce(" + string.Join(", ", c.Expressions.Select(Expr)) + ")";
                case NullIfExpression n: return "nullif(" + Expr(n.FirstExpression) + ", " + Expr(n.SecondExpression) + ")";
                case ScalarSubquery s: return "(" + QueryText(s.QueryExpression) + ")";
                // Each parameterless call other than CURRENT_TIMESTAMP gives the fixed text 'dbo',
                // so USER, CURRENT_USER, SESSION_USER and SYSTEM_USER do not report the caller as
                // they do in SQL Server.
                case ParameterlessCall p: return p.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? "tsql_getdate()" : "'dbo'";
            }
            throw Unsupported(e);
        }

        string Column(ColumnReferenceExpression c)
        {
            if (c.ColumnType == ColumnType.Wildcard) return c.MultiPartIdentifier == null ? "*" : Q(c.MultiPartIdentifier.Identifiers.Last().Value) + ".*";
            var ids = c.MultiPartIdentifier.Identifiers;
            string col = ids[ids.Count - 1].Value;
            if (ids.Count == 1)
            {
                if (qualify)
                    for (int i = from.Count - 1; i >= 0; i--)
                        foreach (var (key, ti) in from[i])
                            if (ti != null && ti.Has(col)) return Q(key) + "." + Q(col);
                return Q(col);
            }
            return Q(ids[ids.Count - 2].Value) + "." + Q(col);
        }

        public static string VarKey(string name)
        {
            var sb = new StringBuilder();
            foreach (char ch in name.TrimStart('@').ToLowerInvariant()) sb.Append(char.IsLetterOrDigit(ch) && ch < 128 || ch == '_' ? ch.ToString() : "_" + ((int)ch).ToString("x"));
            return sb.ToString();
        }

        string Var(string name)
        {
            if (scope == null || !scope.Vars.ContainsKey(VarKey(name))) throw new TsqlError(137, "Must declare the scalar variable \"" + name + "\".");
            return "@v_" + VarKey(name);
        }

        static string Global(string name) => name.ToLowerInvariant() switch
        {
            "@@identity" => "@g_identity", "@@rowcount" => "@g_rowcount", "@@trancount" => "@g_trancount",
            "@@error" => "@g_errornumber", "@@version" => "'Microsoft SQL Server (stand-in)'", "@@spid" => "52",
            "@@servername" => "'standin'", "@@datefirst" => "7", "@@fetch_status" => "-1",
            _ => throw new TsqlError(50000, "The SQL Server stand-in does not support " + name)
        };

        string Binary(BinaryExpression b)
        {
            string l = Expr(b.FirstExpression), r = Expr(b.SecondExpression);
            string tl = TypeOf(b.FirstExpression), tr = TypeOf(b.SecondExpression);
            switch (b.BinaryExpressionType)
            {
                case BinaryExpressionType.Add:
                    if (SqlTypes.IsDate(tl) && SqlTypes.IsNumeric(tr)) return "tsql_dateadd('day', " + r + ", " + l + ")";
                    if (SqlTypes.IsDate(tr) && SqlTypes.IsNumeric(tl)) return "tsql_dateadd('day', " + l + ", " + r + ")";
                    if (SqlTypes.IsString(tl) && SqlTypes.IsString(tr)) return "(" + l + " || " + r + ")";
                    if (SqlTypes.IsNumeric(tl) && SqlTypes.IsNumeric(tr)) return "(" + l + " + " + r + ")";
                    return "tsql_add(" + l + ", " + r + ")";
                case BinaryExpressionType.Subtract:
                    if (SqlTypes.IsDate(tl) && SqlTypes.IsNumeric(tr)) return "tsql_dateadd('day', -(" + r + "), " + l + ")";
                    return "(" + l + " - " + r + ")";
                case BinaryExpressionType.Multiply: return "(" + l + " * " + r + ")";
                case BinaryExpressionType.Divide:
                    bool real = Fractional(tl) || Fractional(tr);
                    // Division with a decimal or float side runs in floating point, and division
                    // by zero yields NULL in SQLite; SQL Server divides decimals exactly and
                    // raises a divide-by-zero error.
                    return real ? "(CAST(" + l + " AS REAL) / " + r + ")" : "(" + l + " / " + r + ")";
                case BinaryExpressionType.Modulo: return "(" + l + " % " + r + ")";
                case BinaryExpressionType.BitwiseAnd: return "(" + l + " & " + r + ")";
                case BinaryExpressionType.BitwiseOr: return "(" + l + " | " + r + ")";
                default: return "((" + l + " | " + r + ") - (" + l + " & " + r + "))";
            }
        }
        static bool Fractional(string t) => SqlTypes.IsDecimal(t) || SqlTypes.Base(t) is "float" or "real";

        static string PartName(ScalarExpression e) => e switch
        {
            ColumnReferenceExpression c => c.MultiPartIdentifier.Identifiers.Last().Value,
            Literal l => l.Value,
            _ => throw new TsqlError(155, "Invalid datepart")
        };

        string Function(FunctionCall f)
        {
            string name = f.FunctionName.Value.ToLowerInvariant();
            var p = f.Parameters;
            string A(int i) => Expr(p[i]);
            string All() => string.Join(", ", p.Select(Expr));
            if (f.CallTarget != null || db.IsFunction(name))
                return Q("udf_" + name) + "(" + All() + ")";
            // Windowed calls such as ROW_NUMBER() OVER (...) throw here, though SQL Server
            // supports them.
            if (f.OverClause != null) throw Unsupported(f);
            string distinct = f.UniqueRowFilter == UniqueRowFilter.Distinct ? "DISTINCT " : "";
            switch (name)
            {
                case "count": case "count_big":
                    if (p.Count == 1 && p[0] is ColumnReferenceExpression c && c.ColumnType == ColumnType.Wildcard) return "count(*)";
                    return "count(" + distinct + A(0) + ")";
                case "sum": case "min": case "max": return name + "(" + distinct + A(0) + ")";
                case "avg": return SqlTypes.IsInt(TypeOf(p[0])) ? "CAST(avg(" + distinct + A(0) + ") AS INTEGER)" : "avg(" + distinct + A(0) + ")";
                // SQLite's ifnull keeps the second value as it is, while SQL Server's ISNULL
                // converts it to the first argument's type, cutting 'abcdef' to 'ab' when the
                // first argument is varchar(2).
                case "isnull": return "ifnull(" + A(0) + ", " + A(1) + ")";
                // GETUTCDATE and SYSDATETIME give the same call as GETDATE and are typed datetime;
                // in SQL Server GETUTCDATE returns UTC time and SYSDATETIME returns datetime2(7).
                case "getdate": case "sysdatetime": case "getutcdate": case "current_timestamp": return "tsql_getdate()";
                case "year": case "month": case "day": return "tsql_datepart('" + name + "', " + A(0) + ")";
                case "datepart": return "tsql_datepart('" + PartName(p[0]) + "', " + A(1) + ")";
                case "dateadd": return "tsql_dateadd('" + PartName(p[0]) + "', " + A(1) + ", " + A(2) + ")";
                case "datediff": return "tsql_datediff('" + PartName(p[0]) + "', " + A(1) + ", " + A(2) + ")";
                case "replicate": return "tsql_replicate(" + A(0) + ", " + A(1) + ")";
                case "space": return "tsql_replicate(' ', " + A(0) + ")";
                case "datalength": return "tsql_datalength(" + A(0) + ", " + (SqlTypes.IsUnicode(TypeOf(p[0])) ? 1 : 0) + ")";
                case "len": return "tsql_len(" + A(0) + ")";
                // SQLite's substr counts a negative start from the end, so SUBSTRING('abcdef', -1,
                // 3) gives 'f' here but 'a' in SQL Server.
                case "substring": return "substr(" + All() + ")";
                case "charindex": return "tsql_charindex(" + A(0) + ", " + A(1) + ", " + (p.Count > 2 ? A(2) : "1") + ")";
                case "round": return "tsql_round(" + A(0) + ", " + A(1) + ", " + (p.Count > 2 ? A(2) : "0") + ")";
                case "floor": return "tsql_floor(" + A(0) + ")";
                case "ceiling": return "tsql_ceiling(" + A(0) + ")";
                case "power": return "tsql_power(" + A(0) + ", " + A(1) + ")";
                case "newid": return "tsql_newid()";
                case "isnumeric": return "tsql_isnumeric(" + A(0) + ")";
                case "scope_identity": return "@g_scopeidentity";
                case "object_id": return "tsql_object_id(" + A(0) + ")";
                case "error_message": return "@g_errormessage";
                case "error_number": return "@g_errornumber";
                // SQLite's replace matches case-sensitively, while SQL Server's REPLACE under a
                // case-insensitive collation also replaces text that differs in case.
                case "upper": case "lower": case "ltrim": case "rtrim": case "abs": case "replace": case "trim": case "coalesce": case "nullif": case "sign":
                    return name + "(" + All() + ")";
            }
            // Built-ins outside this list, such as CONCAT or FORMAT, raise error 195 here, though
            // SQL Server provides them.
            throw new TsqlError(195, "'" + f.FunctionName.Value + "' is not a recognized built-in function name.");
        }

        public static string TypeName(DataTypeReference d)
        {
            string b = d is SqlDataTypeReference s ? s.SqlDataTypeOption.ToString().ToLowerInvariant() : d.Name.BaseIdentifier.Value.ToLowerInvariant();
            if (b == "sysname") return "nvarchar(128)";
            var ps = (d as ParameterizedDataTypeReference)?.Parameters;
            if (ps == null || ps.Count == 0) return b is "decimal" or "numeric" ? b + "(18,0)" : b;
            return b + "(" + string.Join(",", ps.Select(x => x is MaxLiteral ? "max" : x.Value)) + ")";
        }

        string Cast(DataTypeReference dt, ScalarExpression arg, ScalarExpression style)
        {
            string target = TypeName(dt), b = SqlTypes.Base(target), src = TypeOf(arg), x = Expr(arg);
            string st = style == null ? "NULL" : Expr(style);
            if (SqlTypes.IsString(b))
            {
                int len = target.Contains("max") || b is "text" or "ntext" or "xml" ? -2 : SqlTypes.Length(target);
                return "tsql_str(" + x + ", " + Lit(src ?? "") + ", " + SqlTypes.Scale(src) + ", " + len + ", " + st + ")";
            }
            if (b == "bit") return "tsql_bit(" + x + ")";
            // SQLite's CAST to INTEGER turns text like 'abc' into 0 where SQL Server raises a
            // conversion error; TRY_CAST and TRY_CONVERT take this same path, so they give 0
            // rather than NULL.
            if (SqlTypes.IsInt(b)) return "CAST(" + x + " AS INTEGER)";
            // Decimals become floating point rounded to the scale, and the precision is not
            // checked, so CAST(12345 AS decimal(3,0)) passes here where SQL Server raises an
            // arithmetic overflow.
            if (SqlTypes.IsDecimal(b)) return "round(CAST(" + x + " AS REAL), " + SqlTypes.Scale(target) + ")";
            // real and float both become SQLite's 8-byte REAL, whereas SQL Server's real keeps
            // only 4-byte precision.
            if (b is "float" or "real") return "CAST(" + x + " AS REAL)";
            if (b == "date") return "tsql_date(" + x + ")";
            if (b == "time") return "tsql_str(" + x + ", 'datetime', 0, -2, 108)";
            if (SqlTypes.IsDate(b)) return "tsql_dt(" + x + ", " + st + ")";
            // The value is only upper-cased, not checked; SQL Server rejects text that is not a
            // GUID.
            if (b == "uniqueidentifier") return "upper(" + x + ")";
            if (b is "varbinary" or "binary" or "image") return "CAST(" + x + " AS BLOB)";
            return x;
        }

        // ---------- predicates ----------
        public string Bool(BooleanExpression b)
        {
            switch (b)
            {
                case BooleanComparisonExpression c:
                    {
                        string op = c.ComparisonType switch
                        {
                            BooleanComparisonType.Equals => "=", BooleanComparisonType.GreaterThan => ">", BooleanComparisonType.LessThan => "<",
                            BooleanComparisonType.GreaterThanOrEqualTo => ">=", BooleanComparisonType.LessThanOrEqualTo => "<=",
                            BooleanComparisonType.NotLessThan => ">=", BooleanComparisonType.NotGreaterThan => "<=",
                            BooleanComparisonType.NotEqualToBrackets or BooleanComparisonType.NotEqualToExclamation => "<>",
                            _ => throw Unsupported(c)
                        };
                        var (l, r, coll) = Pair(c.FirstExpression, c.SecondExpression);
                        return l + " " + op + " (" + r + ")" + coll;
                    }
                case BooleanBinaryExpression bb:
                    return "(" + Bool(bb.FirstExpression) + (bb.BinaryExpressionType == BooleanBinaryExpressionType.And ? " AND " : " OR ") + Bool(bb.SecondExpression) + ")";
                case BooleanNotExpression n: return "NOT (" + Bool(n.Expression) + ")";
                case BooleanParenthesisExpression p: return "(" + Bool(p.Expression) + ")";
                case BooleanIsNullExpression n: return Expr(n.Expression) + (n.IsNot ? " IS NOT NULL" : " IS NULL");
                case InPredicate i:
                    {
                        string t = TypeOf(i.Expression), l = Expr(i.Expression);
                        string list = i.Subquery != null ? QueryText(i.Subquery.QueryExpression)
                            : string.Join(", ", i.Values.Select(v => SqlTypes.IsDate(t) ? DateWrap(v) : Expr(v)));
                        // SQLite's NOCASE folds only ASCII letters, so non-ASCII text compares
                        // with case here, unlike SQL Server's case-insensitive collations.
                        if (!SqlTypes.IsNumeric(t) && !SqlTypes.IsDate(t)) l = "(" + l + ") COLLATE NOCASE";
                        return l + (i.NotDefined ? " NOT IN (" : " IN (") + list + ")";
                    }
                case LikePredicate lp:
                    // SQLite's LIKE knows only % and _, so a pattern such as '[a-c]%' matches the
                    // brackets literally, while SQL Server reads them as a character range.
                    return Expr(lp.FirstExpression) + (lp.NotDefined ? " NOT LIKE " : " LIKE ") + Expr(lp.SecondExpression)
                        + (lp.EscapeExpression != null ? " ESCAPE " + Expr(lp.EscapeExpression) : "");
                case ExistsPredicate ex: return "EXISTS (" + QueryText(ex.Subquery.QueryExpression) + ")";
                case BooleanTernaryExpression t:
                    {
                        var (l, lo, coll) = Pair(t.FirstExpression, t.SecondExpression);
                        var (_, hi, _) = Pair(t.FirstExpression, t.ThirdExpression);
                        return "(" + l + ")" + coll + (t.TernaryExpressionType == BooleanTernaryExpressionType.NotBetween ? " NOT" : "") + " BETWEEN (" + lo + ") AND (" + hi + ")";
                    }
            }
            throw Unsupported(b);
        }

        // Both sides of a comparison: a string compared with a date becomes a date, and text compares without case.
        (string, string, string) Pair(ScalarExpression a, ScalarExpression b)
        {
            string ta = TypeOf(a), tb = TypeOf(b);
            string l = SqlTypes.IsDate(tb) && !SqlTypes.IsDate(ta) ? DateWrap(a) : Expr(a);
            string r = SqlTypes.IsDate(ta) && !SqlTypes.IsDate(tb) ? DateWrap(b) : Expr(b);
            bool text = !(SqlTypes.IsNumeric(ta) || SqlTypes.IsNumeric(tb) || SqlTypes.IsDate(ta) || SqlTypes.IsDate(tb));
            return (l, r, text ? " COLLATE NOCASE" : "");
        }

        string DateWrap(ScalarExpression e)
        {
            if (e is StringLiteral s && Conv.ToDate(s.Value) is DateTime d) return Lit(Conv.Iso(d));
            if (e is NullLiteral) return "NULL";
            return "tsql_dt(" + Expr(e) + ", NULL)";
        }

        // ---------- type inference ----------
        public string TypeOf(ScalarExpression e)
        {
            switch (e)
            {
                case ColumnReferenceExpression c: return ColType(c);
                // An integer literal beyond the int range is typed bigint here; SQL Server types
                // it as numeric.
                case IntegerLiteral i: return long.TryParse(i.Value, out long v) && (v > int.MaxValue || v < int.MinValue) ? "bigint" : "int";
                // Every numeric literal gets precision 38, while SQL Server sizes it to the
                // digits, typing 1.5 as numeric(2,1).
                case NumericLiteral n: { int dot = n.Value.IndexOf('.'); return "decimal(38," + (dot < 0 ? 0 : n.Value.Length - dot - 1) + ")"; }
                case RealLiteral _: return "float";
                case MoneyLiteral _: return "money";
                case StringLiteral s: return (s.IsNational ? "nvarchar(" : "varchar(") + Math.Max(1, s.Value.Length) + ")";
                case VariableReference vr: return scope != null && scope.Vars.TryGetValue(VarKey(vr.Name), out var vv) ? vv.Type : null;
                case GlobalVariableExpression g: return g.Name.ToLowerInvariant() == "@@identity" ? "numeric(38,0)" : g.Name.ToLowerInvariant() is "@@version" or "@@servername" ? "nvarchar(128)" : "int";
                case ParenthesisExpression p: return TypeOf(p.Expression);
                case UnaryExpression u: return TypeOf(u.Expression);
                case BinaryExpression b: return BinaryType(b);
                case CastCall c: return TypeName(c.DataType);
                case ConvertCall c: return TypeName(c.DataType);
                case TryCastCall c: return TypeName(c.DataType);
                case TryConvertCall c: return TypeName(c.DataType);
                case SearchedCaseExpression s: return Highest(s.WhenClauses.Select(w => TypeOf(w.ThenExpression)).Append(s.ElseExpression == null ? null : TypeOf(s.ElseExpression)));
                case SimpleCaseExpression s: return Highest(s.WhenClauses.Select(w => TypeOf(w.ThenExpression)).Append(s.ElseExpression == null ? null : TypeOf(s.ElseExpression)));
                case IIfCall i: return Highest(new[] { TypeOf(i.ThenExpression), TypeOf(i.ElseExpression) });
                case CoalesceExpression c: return Highest(c.Expressions.Select(TypeOf));
                case NullIfExpression n: return TypeOf(n.FirstExpression);
                case ScalarSubquery s: return InferCols(s.QueryExpression)?.Types.FirstOrDefault();
                // LEFT and RIGHT are always typed nvarchar(4000), whereas SQL Server returns
                // varchar for a varchar argument.
                case LeftFunctionCall _: case RightFunctionCall _: return "nvarchar(4000)";
                case ParameterlessCall p: return p.ParameterlessCallType == ParameterlessCallType.CurrentTimestamp ? "datetime" : "nvarchar(128)";
                case FunctionCall f: return FunctionType(f);
            }
            return null;
        }

        string ColType(ColumnReferenceExpression c)
        {
            if (c.MultiPartIdentifier == null) return null;
            var ids = c.MultiPartIdentifier.Identifiers;
            string col = ids[ids.Count - 1].Value;
            for (int i = from.Count - 1; i >= 0; i--)
                foreach (var (key, ti) in from[i])
                {
                    if (ids.Count >= 2) { if (Eq(key, ids[ids.Count - 2].Value)) return ti?.TypeOf(col); }
                    else if (ti != null && ti.Has(col)) return ti.TypeOf(col);
                }
            return null;
        }

        static string Highest(IEnumerable<string> types)
        {
            string best = null;
            foreach (var t in types)
            {
                if (t == null) continue;
                if (best == null || SqlTypes.Rank(t) > SqlTypes.Rank(best) || SqlTypes.IsDate(t) && !SqlTypes.IsNumeric(best)) best = t;
            }
            return best;
        }

        string BinaryType(BinaryExpression b)
        {
            string l = TypeOf(b.FirstExpression), r = TypeOf(b.SecondExpression);
            if (b.BinaryExpressionType == BinaryExpressionType.Add || b.BinaryExpressionType == BinaryExpressionType.Subtract)
            {
                if (SqlTypes.IsDate(l)) return l;
                if (SqlTypes.IsDate(r) && b.BinaryExpressionType == BinaryExpressionType.Add) return r;
                if (SqlTypes.IsString(l) && SqlTypes.IsString(r)) return SqlTypes.IsUnicode(l) || SqlTypes.IsUnicode(r) ? "nvarchar(4000)" : "varchar(8000)";
            }
            if (l == null || r == null) return SqlTypes.IsNumeric(l) && !SqlTypes.IsInt(l) ? l : SqlTypes.IsNumeric(r) && !SqlTypes.IsInt(r) ? r : null;
            if (SqlTypes.IsString(l)) return SqlTypes.IsNumeric(r) ? r : l;
            if (SqlTypes.IsString(r)) return l;
            int rl = SqlTypes.Rank(l), rr = SqlTypes.Rank(r);
            string hi = rl >= rr ? l : r;
            if (!SqlTypes.IsDecimal(hi) || SqlTypes.Base(hi).EndsWith("money")) return hi;
            int sl = SqlTypes.IsDecimal(l) ? SqlTypes.Scale(l) : 0, sr = SqlTypes.IsDecimal(r) ? SqlTypes.Scale(r) : 0;
            int scale = b.BinaryExpressionType switch
            {
                BinaryExpressionType.Multiply => Math.Min(sl + sr, 12),
                BinaryExpressionType.Divide => Math.Max(6, sl),
                _ => Math.Max(sl, sr)
            };
            return "decimal(38," + scale + ")";
        }

        string FunctionType(FunctionCall f)
        {
            string name = f.FunctionName.Value.ToLowerInvariant();
            var p = f.Parameters;
            string T0() => p.Count > 0 ? TypeOf(p[0]) : null;
            if (f.CallTarget != null || db.IsFunction(name)) return db.FunctionType(name);
            switch (name)
            {
                case "count": return "int";
                case "count_big": return "bigint";
                case "sum":
                    {
                        var t = T0();
                        // bit is summed as int here, while SQL Server rejects SUM over bit.
                        if (SqlTypes.Base(t) is "int" or "smallint" or "tinyint" or "integer" or "bit") return "int";
                        if (SqlTypes.Base(t) is "decimal" or "numeric") return "decimal(38," + SqlTypes.Scale(t) + ")";
                        return t;
                    }
                case "avg":
                    {
                        var t = T0();
                        if (SqlTypes.Base(t) is "decimal" or "numeric") return "decimal(38," + Math.Max(6, SqlTypes.Scale(t)) + ")";
                        return SqlTypes.IsInt(t) ? "int" : t;
                    }
                case "min": case "max": case "abs": case "floor": case "ceiling": case "round": case "sign": return T0();
                case "isnull": return T0() ?? TypeOf(p[1]);
                // DATEADD is typed datetime whatever its argument, while SQL Server returns the
                // argument's own type, such as date or datetime2.
                case "getdate": case "sysdatetime": case "getutcdate": case "dateadd": return "datetime";
                case "year": case "month": case "day": case "datepart": case "datediff": case "len": case "charindex": case "isnumeric":
                case "object_id": case "error_number": return "int";
                case "datalength": return "int";
                case "scope_identity": return "numeric(38,0)";
                // POWER is always typed float; SQL Server returns its first argument's type, so
                // POWER(2, 3) is int.
                case "power": return "float";
                case "newid": return "uniqueidentifier";
                case "replicate": case "substring": case "upper": case "lower": case "ltrim": case "rtrim": case "replace": case "trim": case "space":
                    return SqlTypes.IsUnicode(T0()) ? "nvarchar(4000)" : "varchar(8000)";
                case "error_message": return "nvarchar(4000)";
            }
            return null;
        }

        // ---------- data changes ----------
        public string Insert(InsertSpecification spec, out string table)
        {
            table = TargetName(spec.Target);
            table = db.ViewBase(table)?.Table ?? table;
            var ti = Table(table);
            var cols = spec.Columns.Select(c => c.MultiPartIdentifier.Identifiers.Last().Value).ToList();
            if (cols.Count == 0 && ti != null && !(spec.InsertSource is ValuesInsertSource vs0 && vs0.IsDefaultValues))
                cols = ti.Cols.Where(c => !Eq(c, ti.Identity)).ToList();
            string head = "INSERT INTO " + Q(scope?.TableVar(table) ?? table) + (cols.Count > 0 ? " (" + string.Join(", ", cols.Select(Q)) + ")" : "");
            from.Add(new List<(string, TableInfo)>());
            try
            {
                switch (spec.InsertSource)
                {
                    case ValuesInsertSource v when v.IsDefaultValues: return head + " DEFAULT VALUES";
                    case ValuesInsertSource v:
                        return head + " VALUES " + string.Join(", ", v.RowValues.Select(r =>
                            "(" + string.Join(", ", r.ColumnValues.Select((e, i) => ValueFor(ti, i < cols.Count ? cols[i] : null, e))) + ")"));
                    case SelectInsertSource s: return head + " " + QueryText(s.Select);
                }
                throw Unsupported(spec.InsertSource);
            }
            finally { from.RemoveAt(from.Count - 1); }
        }

        public string ValueFor(TableInfo ti, string col, ScalarExpression e)
        {
            // The DEFAULT keyword in a VALUES list throws here, while SQL Server inserts the
            // column's default.
            if (e is DefaultLiteral) throw Unsupported(e);
            string t = ti?.TypeOf(col ?? ""), te = TypeOf(e);
            if (SqlTypes.IsDate(t) && !SqlTypes.IsDate(te)) return DateWrap(e);
            if (SqlTypes.Base(t) == "bit" && !SqlTypes.IsNumeric(te)) return "tsql_bit(" + Expr(e) + ")";
            return Expr(e);
        }

        string TargetName(TableReference t) => t switch
        {
            NamedTableReference n => Name(n.SchemaObject),
            VariableTableReference v => v.Variable.Name,
            _ => throw Unsupported(t)
        };

        // Finds the target of UPDATE/DELETE ... FROM among the FROM tables: its key (alias) and table.
        (string key, string table) FindTarget(string target, IList<TableReference> refs)
        {
            var named = new List<NamedTableReference>();
            void Walk(TableReference t)
            {
                switch (t)
                {
                    case NamedTableReference n: named.Add(n); break;
                    case JoinTableReference j: Walk(j.FirstTableReference); Walk(j.SecondTableReference); break;
                    case JoinParenthesisTableReference p: Walk(p.Join); break;
                }
            }
            foreach (var r in refs) Walk(r);
            foreach (var n in named) if (n.Alias != null && Eq(n.Alias.Value, target)) return (n.Alias.Value, Name(n.SchemaObject));
            foreach (var n in named) if (Eq(Name(n.SchemaObject), target)) return (n.Alias?.Value ?? Name(n.SchemaObject), Name(n.SchemaObject));
            return (null, target);
        }

        // The table that an UPDATE or DELETE changes: a table variable, a table, or the table under a simple view.
        (string real, string head) DmlTarget(string target)
        {
            var tv = scope?.TableVar(target);
            if (tv != null) return (tv, Q(tv));
            var vb = db.ViewBase(target);
            return vb == null ? (target, Q(target)) : (vb.Value.Table, Q(vb.Value.Table) + " AS " + Q(target));
        }

        string Where(string target, WhereClause w)
        {
            var conds = new List<string>();
            var vw = scope?.TableVar(target) == null ? db.ViewBase(target)?.Where : null;
            if (vw != null) conds.Add("(" + Bool(vw) + ")");
            if (w != null) conds.Add("(" + Bool(w.SearchCondition) + ")");
            return conds.Count == 0 ? "" : " WHERE " + string.Join(" AND ", conds);
        }

        string SetClauses(IList<SetClause> sets, TableInfo ti)
        {
            return string.Join(", ", sets.Select(s =>
            {
                // Only plain column assignments pass; SET @v = ... and SET @v = col = ... throw,
                // which SQL Server allows in UPDATE.
                if (!(s is AssignmentSetClause a) || a.Variable != null || a.Column == null) throw Unsupported(s);
                string col = a.Column.MultiPartIdentifier.Identifiers.Last().Value;
                string v = ValueFor(ti, col, a.NewValue);
                if (a.AssignmentKind != AssignmentKind.Equals)
                {
                    string op = a.AssignmentKind switch
                    {
                        AssignmentKind.AddEquals => "+", AssignmentKind.SubtractEquals => "-", AssignmentKind.MultiplyEquals => "*",
                        AssignmentKind.DivideEquals => "/", _ => throw Unsupported(s)
                    };
                    v = op == "+" && !SqlTypes.IsNumeric(ti?.TypeOf(col)) ? "tsql_add(" + Q(col) + ", " + v + ")" : Q(col) + " " + op + " (" + v + ")";
                }
                return Q(col) + " = " + v;
            }));
        }

        public string Update(UpdateSpecification spec)
        {
            // UPDATE TOP (n) throws here, while SQL Server limits the rows changed.
            if (spec.TopRowFilter != null) throw Unsupported(spec.TopRowFilter);
            string target = TargetName(spec.Target);
            if (spec.FromClause == null)
            {
                var (real, head) = DmlTarget(target);
                var ti = Table(real);
                from.Add(new List<(string, TableInfo)> { (target, ti) });
                try { return "UPDATE " + head + " SET " + SetClauses(spec.SetClauses, ti) + Where(target, spec.WhereClause); }
                finally { from.RemoveAt(from.Count - 1); }
            }
            var (key, table) = FindTarget(target, spec.FromClause.TableReferences);
            from.Add(BuildFrom(spec.FromClause.TableReferences));
            qualify = true;
            try
            {
                var tInfo = Table(table);
                return "UPDATE " + Q(table) + " AS \"__t\" SET " + SetClauses(spec.SetClauses, tInfo)
                    + " FROM " + string.Join(", ", spec.FromClause.TableReferences.Select(TableRef))
                    + " WHERE \"__t\".rowid = " + Q(key ?? table) + ".rowid"
                    + (spec.WhereClause != null ? " AND (" + Bool(spec.WhereClause.SearchCondition) + ")" : "");
            }
            finally { qualify = false; from.RemoveAt(from.Count - 1); }
        }

        public string Delete(DeleteSpecification spec)
        {
            // DELETE TOP (n) throws here, while SQL Server limits the rows removed.
            if (spec.TopRowFilter != null) throw Unsupported(spec.TopRowFilter);
            string target = TargetName(spec.Target);
            if (spec.FromClause == null)
            {
                var (real, head) = DmlTarget(target);
                from.Add(new List<(string, TableInfo)> { (target, Table(real)) });
                try { return "DELETE FROM " + head + Where(target, spec.WhereClause); }
                finally { from.RemoveAt(from.Count - 1); }
            }
            var (key, table) = FindTarget(target, spec.FromClause.TableReferences);
            from.Add(BuildFrom(spec.FromClause.TableReferences));
            try
            {
                return "DELETE FROM " + Q(table) + " WHERE rowid IN (SELECT " + Q(key ?? table) + ".rowid FROM "
                    + string.Join(", ", spec.FromClause.TableReferences.Select(TableRef))
                    + (spec.WhereClause != null ? " WHERE " + Bool(spec.WhereClause.SearchCondition) : "") + ")";
            }
            finally { from.RemoveAt(from.Count - 1); }
        }

        // MERGE as separate steps: rows to insert (a query), then UPDATE/DELETE statements, then the insert head.
        public sealed class MergePlan { public string InsertQuery, InsertHead; public List<string> Changes = new List<string>(); }

        public MergePlan Merge(MergeSpecification m)
        {
            string table = TargetName(m.Target);
            string alias = m.TableAlias?.Value ?? (m.Target as NamedTableReference)?.Alias?.Value ?? table;
            table = db.ViewBase(table)?.Table ?? table;
            var ti = Table(table);
            var src = new List<(string, TableInfo)>(); Collect(m.TableReference, src);
            string srcKey = src.Count > 0 ? src[0].Item1 : "";
            var plan = new MergePlan();
            string srcText = TableRef(m.TableReference), tgt = Q(table) + " AS " + Q(alias);
            from.Add(new List<(string, TableInfo)> { (alias, ti) }); from[0].AddRange(src);
            try
            {
                string on = Bool(m.SearchCondition);
                foreach (var a in m.ActionClauses)
                {
                    string extra = a.SearchCondition != null ? " AND (" + Bool(a.SearchCondition) + ")" : "";
                    // WHEN NOT MATCHED BY SOURCE reaches the throw below, though SQL Server
                    // supports it.
                    if (a.Condition == MergeCondition.Matched)
                    {
                        if (a.Action is UpdateMergeAction u)
                        {
                            qualify = true;
                            // With SQLite's UPDATE ... FROM, a target row matching several source
                            // rows is updated once from one of them, where SQL Server's MERGE
                            // raises an error.
                            try { plan.Changes.Add("UPDATE " + tgt + " SET " + SetClauses(u.SetClauses, ti) + " FROM " + srcText + " WHERE " + on + extra); }
                            finally { qualify = false; }
                        }
                        else if (a.Action is DeleteMergeAction)
                            plan.Changes.Add("DELETE FROM " + tgt + " WHERE EXISTS (SELECT 1 FROM " + srcText + " WHERE " + on + extra + ")");
                        else throw Unsupported(a);
                    }
                    else if (a.Condition == MergeCondition.NotMatched || a.Condition == MergeCondition.NotMatchedByTarget)
                    {
                        var ins = a.Action as InsertMergeAction ?? throw Unsupported(a);
                        var cols = ins.Columns.Select(c => c.MultiPartIdentifier.Identifiers.Last().Value).ToList();
                        var vals = ins.Source.RowValues[0].ColumnValues.Select((e, i) => ValueFor(ti, i < cols.Count ? cols[i] : null, e));
                        from[from.Count - 1].RemoveAt(0);
                        try
                        {
                            plan.InsertQuery = "SELECT " + string.Join(", ", vals) + " FROM " + srcText
                                + " WHERE NOT EXISTS (SELECT 1 FROM " + tgt + " WHERE " + on + ")" + extra;
                        }
                        finally { from[from.Count - 1].Insert(0, (alias, ti)); }
                        plan.InsertHead = "INSERT INTO " + Q(table) + " (" + string.Join(", ", cols.Select(Q)) + ")";
                    }
                    else throw Unsupported(a);
                }
            }
            finally { from.RemoveAt(from.Count - 1); }
            return plan;
        }

        // ---------- definitions ----------
        public string CreateTable(string name, TableDefinition def, out string identity, out long seed)
        {
            identity = null; seed = 1;
            var parts = new List<string>();
            List<string> pk = null;
            var uniques = new List<List<string>>();
            var self = new TableInfo { Name = name };
            foreach (var cd in def.ColumnDefinitions) { self.Cols.Add(cd.ColumnIdentifier.Value); self.Types.Add(cd.DataType == null ? null : TypeName(cd.DataType)); }
            from.Add(new List<(string, TableInfo)> { (name, self) });
            try
            {
                foreach (var cd in def.ColumnDefinitions)
                {
                    string col = cd.ColumnIdentifier.Value;
                    if (cd.ComputedColumnExpression != null)
                    {
                        string ct = TypeOf(cd.ComputedColumnExpression);
                        parts.Add(Q(col) + (ct != null ? " " + Decl(ct) : "") + " GENERATED ALWAYS AS (" + Expr(cd.ComputedColumnExpression) + ") VIRTUAL");
                        continue;
                    }
                    string type = TypeName(cd.DataType);
                    if (cd.IdentityOptions != null)
                    {
                        identity = col;
                        if (cd.IdentityOptions.IdentitySeed != null) seed = Conv.ToLong(Expr(cd.IdentityOptions.IdentitySeed));
                        // The identity column always becomes INTEGER PRIMARY KEY AUTOINCREMENT and
                        // the increment is not read, so IDENTITY(1, 5) counts by one here, unlike
                        // SQL Server.
                        parts.Add(Q(col) + " INTEGER PRIMARY KEY AUTOINCREMENT");
                        foreach (var c in cd.Constraints) if (c is UniqueConstraintDefinition u0 && u0.IsPrimaryKey) pk = new List<string> { col };
                        continue;
                    }
                    var sb = new StringBuilder(Q(col) + " " + Decl(type));
                    if (SqlTypes.IsString(type) || SqlTypes.Base(type) == "uniqueidentifier") sb.Append(" COLLATE NOCASE");
                    // Column CHECK and FOREIGN KEY constraints are skipped, so the checks SQL
                    // Server makes on them do not happen.
                    foreach (var c in cd.Constraints)
                    {
                        if (c is NullableConstraintDefinition n && !n.Nullable) sb.Append(" NOT NULL");
                        else if (c is UniqueConstraintDefinition u) { if (u.IsPrimaryKey) pk = new List<string> { col }; else uniques.Add(new List<string> { col }); }
                        else if (c is DefaultConstraintDefinition dc) sb.Append(" DEFAULT (" + Expr(dc.Expression) + ")");
                    }
                    if (cd.DefaultConstraint != null) sb.Append(" DEFAULT (" + Expr(cd.DefaultConstraint.Expression) + ")");
                    parts.Add(sb.ToString());
                }
                // Only PRIMARY KEY and UNIQUE table constraints are kept; table-level CHECK and
                // FOREIGN KEY are dropped, unlike in SQL Server.
                foreach (var c in def.TableConstraints)
                    if (c is UniqueConstraintDefinition u)
                    {
                        var cols = u.Columns.Select(x => x.Column.MultiPartIdentifier.Identifiers.Last().Value).ToList();
                        if (u.IsPrimaryKey) pk = cols; else uniques.Add(cols);
                    }
            }
            finally { from.RemoveAt(from.Count - 1); }
            if (pk != null && !(identity != null && pk.Count == 1 && Eq(pk[0], identity)))
            {
                if (identity != null) uniques.Add(pk); else parts.Add("PRIMARY KEY (" + string.Join(", ", pk.Select(Q)) + ")");
            }
            foreach (var u in uniques) parts.Add("UNIQUE (" + string.Join(", ", u.Select(Q)) + ")");
            return "CREATE " + (name.StartsWith("#") ? "TEMP " : "") + "TABLE " + Q(name) + " (" + string.Join(", ", parts) + ")";
        }

        // The declared type as SQLite stores it (it needs a number in place of max).
        static string Decl(string type) => type.Replace("max", "-1");

        /// <summary>
        /// Only the type, the NOCASE collation and the default are kept; NOT NULL, IDENTITY, keys
        /// and CHECK on the added column are dropped, where SQL Server applies them.
        /// </summary>
        public string ColumnDef(string table, ColumnDefinition cd)
        {
            var ti = new TableInfo { Name = table };
            string type = TypeName(cd.DataType);
            var sb = new StringBuilder(Q(cd.ColumnIdentifier.Value) + " " + Decl(type));
            if (SqlTypes.IsString(type)) sb.Append(" COLLATE NOCASE");
            var def = cd.DefaultConstraint?.Expression ?? cd.Constraints.OfType<DefaultConstraintDefinition>().FirstOrDefault()?.Expression;
            if (def != null) sb.Append(" DEFAULT (" + Expr(def) + ")");
            return sb.ToString();
        }
    }
}
