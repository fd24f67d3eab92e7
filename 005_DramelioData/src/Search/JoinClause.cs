/*
 * Builds the join text for one table of a search. GetSQL picks the join keyword from JoinType and
 * appends the table name, the alias and the On clause. GetOnSQL builds that clause from the
 * Parameter list, where each parameter gives its own condition and the operators that link it to
 * its neighbours.
 */
using System.Collections.Generic;
using Dramelio.Data.Tools;

namespace Dramelio.Data.Search
{
    /// <summary>
    /// A table joined to the base table of a search, on its parameters.
    /// </summary>
    public class JoinClause : SearchCritria
    {
        public JoinClause(string tableName, string tableAlias, TableJoinType joinType, Parameter[] parameters)
        {
            TableName = tableName;
            TableAlias = tableAlias;
            JoinType = joinType;
            // A null array gives an empty list, so GetOnSQL can loop without a null check.
            Parameters = new List<Parameter>(parameters ?? new Parameter[0]);
        }

        public string TableName { get; set; }
        public string TableAlias { get; set; }
        public TableJoinType JoinType { get; set; }
        public List<Parameter> Parameters { get; private set; }

        public string GetSQL()
        {
            string join;
            // Left and OuterLeft both give a left outer join, and Right and OuterRight both give a
            // right one. Every other value, Inner included, gives an inner join.
            switch (JoinType)
            {
                case TableJoinType.Left:
                case TableJoinType.OuterLeft: join = " Left Outer Join "; break;
                case TableJoinType.Right:
                case TableJoinType.OuterRight: join = " Right Outer Join "; break;
                default: join = " Inner Join "; break;
            }
            return " \r\n" + join + TableName + " " + TableAlias + GetOnSQL();
        }

        /// <summary>
        /// Conditions after the first are joined with their BeginOperator, And when none is set.
        /// </summary>
        public string GetOnSQL()
        {
            string on = "";
            for (int i = 0; i < Parameters.Count; i++)
            {
                Parameter parm = Parameters[i];
                // The first parameter's BeginOperator is never read. For parameters a and b, where
                // b has BeginOperator None, the text is a, then the And operator, then b, each
                // condition followed by its EndOperator.
                if (i > 0)
                    on += DbLayerConstant.ParseOperator(parm.BeginOperator == OperatorType.None ? OperatorType.And : parm.BeginOperator);
                on += parm.GetSQL() + DbLayerConstant.ParseOperator(parm.EndOperator);
            }
            return " On " + on;
        }
    }
}
