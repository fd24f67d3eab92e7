/*
 * Builds one SQL select expression: an aggregate (Sum, Count, Max, Min) wrapped around FieldName,
 * a function (ISDbNull, Cast, Convert) over the values of FunctionParameters, or the bare field
 * name for any other Type. Set FieldName, Type and, for the function types, FunctionParameters
 * before calling GetSQL.
 */
using System;
using Dramelio.Data.Search;

namespace Dramelio.Data.Search
{
    public class SelectFunction : SearchCritria
    {
        /// <summary>
        /// 字段
        /// </summary>
        private string _fieldName;

        /// <summary>
        /// 查询方式
        /// </summary>
        private DbFunctionType _type;

        /// <summary>
        /// 参数
        /// </summary>
        private System.Collections.Generic.Dictionary<string, string> _functionParameters;


        /// <summary>
        /// 字段
        /// </summary>
        public string FieldName
        {
            get => _fieldName;
            set => _fieldName = value;
        }

        /// <summary>
        /// 查询方式
        /// </summary>
        public DbFunctionType Type
        {
            get => _type;
            set => _type = value;
        }

        /// <summary>
        /// 参数
        /// </summary>
        public System.Collections.Generic.Dictionary<string, string> FunctionParameters
        {
            get
            {
                return _functionParameters;
            }
            set
            {
                _functionParameters = value;
            }
        }
        /// <summary>
        /// 生成子句
        /// </summary>
        /// <returns></returns>
        public string GetSQL()
        {
            // Padded with spaces so the fragment can be concatenated; any other Type value returns
            // this unchanged.
            string clause = " "+FieldName +" ";
            switch (Type)
            {
                case DbFunctionType.Sum:
                case DbFunctionType.Count:
                case DbFunctionType.Max:
                case DbFunctionType.Min:
                    // The enum name becomes the SQL function name, e.g. Type Max with FieldName
                    // Price gives " Max(  Price  ) ".
                    clause = " "+Type+"( " + clause + " ) ";
                    break;
                case DbFunctionType.ISDbNull:
                case DbFunctionType.Cast:
                case DbFunctionType.Convert:
                    {
                        // FieldName is not used here; only the parameter values, in enumeration
                        // order, become the arguments, and the keys are ignored.
                        clause = " " + Type + " ( ";
                        // FunctionParameters must be non-null for these types, or this loop
                        // throws.
                        foreach (var item in _functionParameters)
                            clause += item.Value + ",";
                        // Drops the trailing comma, e.g. values a and b give " Cast ( a,b ) ";
                        // with no parameters it drops the space after the parenthesis instead.
                        clause = clause.Substring(0, clause.Length - 1) + " ) ";
                    }
                    break;
                default: break;
            }
            return clause;

        }



    }


}
