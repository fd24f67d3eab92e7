/*
 * Holds one command parameter's settings in plain fields behind the System.Data.IDataParameter
 * properties, so callers can build a provider-neutral parameter and read it back. No accessor
 * validates or converts anything: each stores or returns its field unchanged. A new instance
 * starts as an InputOutput string parameter with an empty name and source column.
 */
namespace Dramelio.Data.Tools
{
    /// <summary>
    /// 数据参数。
    /// </summary>
    public class DBParameter : System.Data.IDataParameter
    {
        #region 字段
        private System.Data.DbType _dbType = System.Data.DbType.String;
        /// <summary>
        /// InputOutput by default, so a parameter whose Direction is never set is marked both to
        /// send a value and to receive one back.
        /// </summary>
        private System.Data.ParameterDirection _direction = System.Data.ParameterDirection.InputOutput;
        /// <summary>
        /// Starts as null; the class does not turn null into DBNull, so that is left to whoever
        /// reads Value.
        /// </summary>
        private object _value;
        /// <summary>
        /// Only read by IsNullable, which has no setter, so every instance reports false.
        /// </summary>
        private bool _isNullAble = false;
        private string _parmaeterName = "";
        private string _sourceColumn = "";
        private System.Data.DataRowVersion _sourceVersion = System.Data.DataRowVersion.Default;
        #endregion

        #region 属性
        /// <summary>
        /// 参数类型。
        /// </summary>
        public System.Data.DbType DbType
        {
            get
            {
                return _dbType;
            }
            set
            {
                _dbType = value;
            }
        }
        /// <summary>
        /// 参数方向
        /// </summary>
        public System.Data.ParameterDirection Direction
        {
            get
            {
                return _direction;
            }
            set
            {
                _direction = value;
            }
        }
        /// <summary>
        /// 是否可以为空。
        /// </summary>
        public bool IsNullable
        {
            get
            {
                return _isNullAble;
            }
        }
        /// <summary>
        /// 参数名称。
        /// </summary>
        public string ParameterName
        {
            get
            {
                return _parmaeterName;
            }
            set
            {
                _parmaeterName = value;
            }
        }
        /// <summary>
        /// 数据源字段名
        /// </summary>
        public string SourceColumn
        {
            get
            {
                return _sourceColumn;
            }
            set
            {
                _sourceColumn = value;
            }
        }
        /// <summary>
        /// Gets or sets the DataRowVersion to use when you load Value.
        /// </summary>
        public System.Data.DataRowVersion SourceVersion
        {
            get
            {
                return _sourceVersion;
            }
            set
            {
                _sourceVersion = value;
            }
        }
        /// <summary>
        /// Gets or sets the value of the parameter.
        /// </summary>
        public object Value
        {
            // Takes any object as given, including null, with no check against DbType.
            get { return _value; }
            set { _value = value; }
        }
        #endregion
    }
}
