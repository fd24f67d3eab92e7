using System;
using System.Linq;
using System.Text;
using Dramelio.Data.Attributes;
using System.Xml.Serialization;
using Dramelio.Data;
using System.Data;
using System.ComponentModel;



namespace Dramelio.Common
{
    #region CancelReason
    /// <summary>
    /// One entry in the list of cancellation reasons that CanceledObject.CancelReasonID refers to.
    /// </summary>
    [Serializable()]
    [XmlRoot("CancelationReasons")]
    [DBTable("CancelationReasons", new string[] { "CancelReasonID" }, "CancelReasonID", "FillPricekey")]
    public class CancelReason : TORVARABase
    {
        private int _CancelReasonID;

        /// <summary>
        /// Get or Set CancelReasonID Property value
        /// </summary>
        [DBField("CancelReasonID", SqlDbType.Int, false, false)]
        public virtual  int CancelReasonID
        {
            get { return this._CancelReasonID; }
            set
            {
                if( value != _CancelReasonID) dirty = true;
                _CancelReasonID = value;
            }
        }
        private string _ReasonName;

        /// <summary>
        /// Get or Set ReasonName Property value
        /// </summary>
        [DBField("ReasonName", SqlDbType.Int, false, false)]
        public virtual  string ReasonName
        {
            get { return this._ReasonName; }
            set
            {
                if( value != _ReasonName) dirty = true;
                _ReasonName = value;
            }
        }
        private string _Description;

        /// <summary>
        /// Get or Set Description Property value
        /// </summary>
        [DBField("Description", SqlDbType.Int, false, false)]
        public virtual  string Description
        {
            get { return this._Description; }
            set
            {
                if( value != _Description) dirty = true;
                _Description = value;
            }
        }
        #region Constructors
        /// <summary>
        /// Default constructor
        /// </summary>
        public CancelReason()
        {
           
            // Empty strings let Fill(DataRow) read the property types. A null value would make
            // that property be skipped.
            _ReasonName="";
            _Description = "";
        }

		
        #endregion
        #region Methods
        /// <summary>
        /// boolean indicating if object has been loaded
        /// </summary>
        /// <param name="CancelReasonID"><see cref="int"/></param>
        /// <returns>True on success, false otherwise</returns>
        public virtual bool Load(int CancelReasonID)
        {
            // Builds a filter such as " CancelReasonID=3" for the base Load.
            return Load(" CancelReasonID=" + CancelReasonID);
        }

        /// <summary>
        /// Overridten fill method used to populate variables from database
        /// </summary>
        /// <param name="reader">IDataReader</param>
        public virtual void Fill(IDataReader reader)
        {
            // Columns 0 ID and 1 name must be non-null, because GetString throws on DBNull. These
            // setters mark the object dirty when values change.
            CancelReasonID = reader.GetInt32(0);
            ReasonName = reader.GetString(1);
            // A null description keeps the current value, "" after construction.
            if(!reader.IsDBNull(2))
                Description = reader.GetString(2);
        }
		/// <summary>
        /// Overridten fill method used to populate variables from database from a datarow
        /// </summary>
        /// <param name="reader">DataRow</param>
        public virtual void Fill(DataRow dr)
        {
            // A missing column, a failed conversion or a null current value leaves that property
            // unchanged.
            foreach (PropertyDescriptor prop in TypeDescriptor.GetProperties(this))
            {
                if (!prop.IsReadOnly)
                {
                    try
                    {
                        if (!dr[prop.Name].Equals(DBNull.Value))
                        {
                            prop.SetValue(this, Convert.ChangeType(dr[prop.Name],
                                      prop.GetValue(this).GetType()));
                        }
                    }
                    catch (Exception)
                    {
                    }
                }
            }
        }
        #endregion 
		 
    }
    #endregion
   
}
