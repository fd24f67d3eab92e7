/*
 * Wraps a provider parameter obtained from DBLayer.GetParameter and forwards every
 * IDbDataParameter member to it, while also carrying search metadata: a list document type, a
 * control type and a reference to a form control. Both constructors create the inner parameter
 * first, and every forwarding member reads or writes through that inner object. With the
 * two-argument constructor, ListType stays DocumentType.Invalid and ControlType keeps its enum
 * default. GetDbParameter hands out the inner parameter for code that needs the raw provider
 * object.
 */
using System.Data;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;
namespace Dramelio.Common.Caching
{
    public class GASearchParm : IDbDataParameter
    {
        /// <summary>
        /// Created once by InitBaseParmater; all name, value, type and size settings live here, not
        /// in this wrapper.
        /// </summary>
        private IDbDataParameter baseParm;
        private GaControlType _ControlType;
        private object _Control;
        /// <summary>
        /// Stays DocumentType.Invalid unless the four-argument constructor supplies a list type.
        /// </summary>
        private DocumentType _ListType = DocumentType.Invalid;
        public GASearchParm(string ParameterName, object Value)
        {
            InitBaseParmater(ParameterName, Value);
        }
        /// <summary>
        /// For input,determines the control type of the Control
        /// </summary>
        public GaControlType ControlType
        {
            get { return _ControlType; }
        }

        public GASearchParm(string ParameterName, object Value, DocumentType ListType, GaControlType type)
        {
            InitBaseParmater(ParameterName, Value);
            _ListType = ListType;
            _ControlType = type;
        }

        private void InitBaseParmater(string ParmName, object Value)
        {
            // The null check means only the first call creates a parameter; each constructor calls
            // this once.
            if (baseParm == null)
            {
                // The cast requires the returned object to implement IDbDataParameter; otherwise
                // an InvalidCastException escapes the constructor.
                baseParm = (IDbDataParameter)DBLayer.GetParameter(ParmName, Value);
            }
        }

        /// <summary>
        /// In case this is used for Lists
        /// </summary>
        public DocumentType ListType
        {
            get { return _ListType; }

        }

        #region IDbDataParameter Members


        public virtual DbType DbType
        {
            get { return baseParm.DbType; }
            set { baseParm.DbType = value; }
        }
        public virtual ParameterDirection Direction
        {
            get { return baseParm.Direction; }
            set { baseParm.Direction = value; }
        }
        /// <summary>
        /// No setter, because IDataParameter declares IsNullable as read-only.
        /// </summary>
        public virtual bool IsNullable
        {
            get { return baseParm.IsNullable; }
        }
        public virtual string ParameterName
        {
            get { return baseParm.ParameterName; }
            set { baseParm.ParameterName = value; }
        }
        public virtual string SourceColumn
        {
            get { return baseParm.SourceColumn; }
            set { baseParm.SourceColumn = value; }
        }
        public virtual DataRowVersion SourceVersion
        {
            get { return baseParm.SourceVersion; }
            set { baseParm.SourceVersion = value; }
        }
        #endregion
        /// <summary>
        /// returns the underlying parameter
        /// </summary>
        /// <returns></returns>
        public IDbDataParameter GetDbParameter()
        {
            // This is the same inner instance, so later changes made through this wrapper show up
            // on it and the reverse.
            return baseParm;
        }


        /// <summary>
        /// For Inputs only, A reference to the control on the forms
        /// </summary>
        public virtual object Control { get { return _Control; } set { _Control = value; } }
        #region IDataParameter Members


        public virtual object Value
        {
            get { return baseParm.Value; }
            set { baseParm.Value = value; }
        }

        #endregion
        #region IDataParameter Members
        public virtual byte Precision
        {
            get { return baseParm.Precision; }
            set { baseParm.Precision = value; }
        }
        public virtual byte Scale
        {
            get { return baseParm.Scale; }
            set { baseParm.Scale = value; }
        }
        public virtual int Size
        {
            get { return baseParm.Size; }
            set { baseParm.Size = value; }
        }
        #endregion
    }
}
