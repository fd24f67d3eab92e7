/*
 * Maps one row that links a case charge type to a table, together with the factor used at that
 * table. The table's name is looked up only when it is asked for, and the result is cached.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Order.Expenses
{
    /// <summary>
    /// A table a case charge is put on, with the factor used there (table TableCaseExpenseTypes;
    /// CacheStorage reads the factor as DifFactor).
    /// </summary>
    [Serializable]
    [XmlRoot("TableCaseExpenseTypes")]
    [DBTable("TableCaseExpenseTypes", new[] { "TableCaseExpenseTypeID" }, "TableCaseExpenseTypeID")]
    public class TableCaseExpenseType : TORVARABase
    {
        private string _TableName;

        [DBField("TableCaseExpenseTypeID", SqlDbType.Int, false)]
        public virtual int TableCaseExpenseID { get; set; }

        [DBField("CaseExpenseTypeID", SqlDbType.Int, false)]
        public virtual int CaseExpenseTypeID { get; set; }

        [DBField("TableID", SqlDbType.Int, false)]
        public virtual int TableID
        {
            get { return _TableID; }
            set
            {
                // A different table ID drops the cached name, so TableName is read again on its
                // next use.
                if (_TableID != value) _TableName = null;
                _TableID = value;
            }
        }
        private int _TableID;

        [DBField("Factor", SqlDbType.Decimal, false)]
        public virtual decimal Factor { get; set; }

        public virtual string TableName
        {
            get
            {
                // The name is read once through the default connection string, not DBContext, and
                // a null or DBNull result becomes an empty string through Convert.ToString and is
                // cached as well.
                return _TableName ?? (_TableName = Convert.ToString(DbTools.ExecuteScaller("Select TableName from Tables where TableID=@TableID",
                    new IDataParameter[] { new SqlParameter("TableID", TableID) }, DataCon.ConnectionString)));
            }
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }

        /// <summary>
        /// Deletes the row on the connection set in DBContext, when one is.
        /// </summary>
        public virtual void Delete()
        {
            Delete(DBContext, "");
        }
    }
}
