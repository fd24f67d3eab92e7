/*
 * Builds the SQL text and the matching parameters for one search condition. GetSQL writes the
 * field, prefixed by its table alias when there is one, then the comparison and either a
 * placeholder, a literal or another field. GetParameter yields the parameters under the same
 * placeholder names, so both calls must see the same property values. The placeholder name comes
 * from ParameterName, which setValues can override.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Text.RegularExpressions;
using Dramelio.Data.Tools;

namespace Dramelio.Data.Search
{
    /// <summary>
    /// One field of a search: a selected field, or a condition "field compare value" whose
    /// value is sent as a parameter (ToParameter), written as it is (ToValue) or names another
    /// field (ToField).
    /// </summary>
    public class Parameter : SearchCritria
    {
        /// <summary>
        /// Set only by setValues, and stored without the parameter prefix. While it is null,
        /// ParameterName derives the name from FieldName.
        /// </summary>
        private string _parameterName;

        /// <summary>
        /// Selected-field form: CompareType keeps its default and Value stays null.
        /// </summary>
        public Parameter(string fieldName)
        {
            FieldName = fieldName;
        }

        public Parameter(string fieldName, object value, DbFieldCompareType compareType)
            : this(fieldName, "", value, compareType)
        {
        }

        public Parameter(string fieldName, string tableAlias, object value, DbFieldCompareType compareType)
        {
            FieldName = fieldName;
            TableAlias = tableAlias;
            Value = value;
            CompareType = compareType;
        }

        public string FieldName { get; set; }
        public string FieldAlias { get; set; } = "";
        public string TableAlias { get; set; } = "";
        public object Value { get; set; }
        /// <summary>
        /// Upper bound of a Between.
        /// </summary>
        public object Value2 { get; set; }
        public DbFieldCompareType CompareType { get; set; }
        /// <summary>
        /// With ToParameter, GetSQL writes a placeholder and GetParameter sends Value. Any other
        /// kind writes Value as text straight into the SQL and sends no parameter.
        /// </summary>
        public ParameterType ValueType { get; set; } = ParameterType.ToParameter;
        public OperatorType BeginOperator { get; set; } = OperatorType.None;
        public OperatorType EndOperator { get; set; } = OperatorType.None;

        /// <summary>
        /// The parameter is named after the field, e.g. "t.Name" gives @t_Name, unless
        /// setValues names it.
        /// </summary>
        private string ParameterName
        {
            // The table alias takes no part in the name, so field Name under alias t still gives
            // Name.
            get { return _parameterName ?? Regex.Replace((FieldName ?? "").Trim(), @"\W", "_"); }
        }

        public void setValues(string fieldName, string parameterName, DbFieldCompareType compareType)
        {
            FieldName = fieldName;
            // TrimStart removes every leading copy of the prefix's first character, so a name
            // passed with the prefix is stored without it and GetSQL and GetParameter add it back
            // once.
            _parameterName = parameterName.TrimStart(DbLayerConstant.ParmApprev[0]);
            CompareType = compareType;
        }

        public string GetSQL()
        {
            string field = (string.IsNullOrEmpty(TableAlias) ? "" : TableAlias + ".") + FieldName;
            // For ToValue and ToField, Convert.ToString turns a null Value into an empty string.
            string value = ValueType == ParameterType.ToParameter ? DbLayerConstant.ParmApprev + ParameterName : Convert.ToString(Value);
            // The upper bound's placeholder appends "2" to the name, so field Price gives Price
            // and Price2, matching the second parameter GetParameter yields.
            string value2 = ValueType == ParameterType.ToParameter ? DbLayerConstant.ParmApprev + ParameterName + "2" : Convert.ToString(Value2);
            switch (CompareType)
            {
                case DbFieldCompareType.IsDbNull: return field + " Is " + DbLayerConstant.NullString + " ";
                case DbFieldCompareType.IsNotDbNull: return field + " Is Not " + DbLayerConstant.NullString + " ";
                case DbFieldCompareType.Notequal: return field + " " + DbLayerConstant.NotEqual + " " + value + " ";
                case DbFieldCompareType.GreaterThen: return field + " " + DbLayerConstant.GreaterThen + " " + value + " ";
                case DbFieldCompareType.LessThen: return field + " " + DbLayerConstant.LessThen + " " + value + " ";
                case DbFieldCompareType.Contains:
                case DbFieldCompareType.StartWith:
                // The three Like forms write the same SQL; they differ only in where GetParameter
                // puts the % wildcards.
                case DbFieldCompareType.EndWith: return field + " Like " + value + " ";
                case DbFieldCompareType.Between: return field + " Between " + value + " And " + value2 + " ";
                // Equal, and any compare type not listed above, falls back to "=".
                default: return field + " = " + value + " ";
            }
        }

        /// <summary>
        /// The parameters GetSQL names; Contains, StartWith and EndWith add the % wildcards to
        /// the value. A condition with no value sends none.
        /// </summary>
        public IEnumerable<IDataParameter> GetParameter()
        {
            // Literal values, field references and Is (Not) Null checks have nothing to bind.
            if (ValueType != ParameterType.ToParameter || Value == null ||
                CompareType == DbFieldCompareType.IsDbNull || CompareType == DbFieldCompareType.IsNotDbNull)
                yield break;
            object value = Value;
            // For a Value of ab, Contains sends %ab%, StartWith sends ab% and EndWith sends %ab.
            if (CompareType == DbFieldCompareType.Contains) value = "%" + Value + "%";
            if (CompareType == DbFieldCompareType.StartWith) value = Value + "%";
            if (CompareType == DbFieldCompareType.EndWith) value = "%" + Value;
            yield return DBLayer.GetParameter(DbLayerConstant.ParmApprev + ParameterName, value);
            if (CompareType == DbFieldCompareType.Between)
                yield return DBLayer.GetParameter(DbLayerConstant.ParmApprev + ParameterName + "2", Value2 ?? DBNull.Value);
        }
    }
}
