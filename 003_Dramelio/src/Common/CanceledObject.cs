/*
 * Records the cancellation of a case item, job case or invoice code as a row of the
 * CanceledObjects table, with its reason, employee, time and machine. Each property setter sets
 * the inherited dirty flag only when the new value differs from the stored one. Rows come in
 * through either Fill overload. CancelObject builds a new record for the current user and saves
 * it. The time and the machine name are filled in lazily on first read when no value is set.
 */
using System;
using System.Linq;
using System.Text;
using Dramelio.Data.Attributes;
using System.Data;
using System.Xml.Serialization;
using System.ComponentModel;
using Dramelio.Data;

namespace Dramelio.Common
{
    #region CanceledObject
    [Serializable()]
    [XmlRoot("CanceledObjects")]
    [DBTable("CanceledObjects", new string[] { "CanceledObjectID" }, "CanceledObjectID", "FillPricekey")]
    public class CanceledObject : TORVARABase
    {
        // DateTime.MinValue here means no time is set yet; the getter replaces it.
        private System.DateTime _CanceleationTime;

        /// <summary>
        /// Get or Set CanceleationTimeProperty value
        /// </summary>
        [DBField("CanceleationTime", SqlDbType.DateTime, true, false)]
        public virtual System.DateTime CanceleationTime
        {
            get
            {
                // The first read of an unset time stores the current local time, so later reads
                // return that same value; this path does not set dirty.
                if (_CanceleationTime == DateTime.MinValue)
                    _CanceleationTime = System.DateTime.Now;

                return this._CanceleationTime;
            }
            set
            {
                // Only a changed value marks the object dirty; assigning the same value leaves the
                // flag as it was.
                if (value != _CanceleationTime)
                    dirty = true;

                _CanceleationTime = value;
            }
        }
        private int _CanceledObjectID;

        /// <summary>
        /// Get or Set CanceledObjectID Property value
        /// </summary>
        [DBField("CanceledObjectID", SqlDbType.Int, false, false)]
        public virtual int CanceledObjectID
        {
            get { return this._CanceledObjectID; }
            set
            {
                if (value != _CanceledObjectID) dirty = true;
                _CanceledObjectID = value;
            }
        }
        private int _CaseItemID;

        /// <summary>
        /// Get or Set CaseItemID Property value
        /// </summary>
        [DBField("CaseItemID", SqlDbType.Int, true, false)]
        public virtual int CaseItemID
        {
            get { return this._CaseItemID; }
            set
            {
                if (value != _CaseItemID) dirty = true;
                _CaseItemID = value;
            }
        }
        private int _InvoiceID;

        /// <summary>
        /// Get or Set InvoiceID Property value
        /// </summary>
        [DBField("InvoiceID", SqlDbType.Int, true, false)]
        public virtual int InvoiceID
        {
            get { return this._InvoiceID; }
            set
            {
                if (value != _InvoiceID) dirty = true;
                _InvoiceID = value;
            }
        }
        private int _EmployeeID;

        /// <summary>
        /// Get or Set EmployeeID Property value
        /// </summary>
        [DBField("EmployeeID", SqlDbType.Int, true, false)]
        public virtual int EmployeeID
        {
            get { return this._EmployeeID; }
            set
            {
                if (value != _EmployeeID) dirty = true;
                _EmployeeID = value;
            }
        }

        private string _Description;

        /// <summary>
        /// Get or Set Description Property value
        /// </summary>
        [DBField("Description", SqlDbType.Int, true, false)]
        public virtual string Description
        {
            get { return this._Description; }
            set
            {
                if (value != _Description) dirty = true;
                _Description = value;
            }
        }
        private string _MachineName;

        /// <summary>
        /// Get or Set MachineName Property value
        /// </summary>
        [DBField("MachineName", SqlDbType.Int, true, false)]
        public virtual string MachineName
        {
            get
            {

                try
                {
                    // The machine name is taken only while the field is null; any exception from
                    // Environment.MachineName is swallowed, and the getter then returns null.
                    if (_MachineName == null)
                        _MachineName = Environment.MachineName;
                }
                catch (Exception)
                {
                }
                return this._MachineName;
            }
            set
            {
                if (value != _MachineName) dirty = true;
                _MachineName = value;
            }
        }

        private int _CancelReasonID;

        /// <summary>
        /// Get or Set CancelReasonID Property value
        /// </summary>
        [DBField("CancelReasonID", SqlDbType.Int, false, false)]
        public virtual int CancelReasonID
        {
            get { return this._CancelReasonID; }
            set
            {
                if (value != _CancelReasonID) dirty = true;
                _CancelReasonID = value;
            }
        }

        private int _CaseID;

        /// <summary>
        /// Get or Set CaseID Property value
        /// </summary>
        [DBField("CaseID", SqlDbType.Int, true, false)]
        public virtual int CaseID
        {
            get { return this._CaseID; }
            set
            {
                if (value != _CaseID) dirty = true;
                _CaseID = value;
            }
        }
        /// <summary>
        /// Default constructor
        /// </summary>
        public CanceledObject()
        {
            // Description starts empty rather than null.
            _Description = "";

        }
        /// <summary>
        /// Loads a business entity
        /// </summary>
        /// <param name="CanceledObjectID">identify value for the business object</param>
        public CanceledObject(int CanceledObjectID)
        {
            _Description = "";
            // The bool result of Load is not checked, so if nothing loads, the object keeps its
            // default values.
            Load(CanceledObjectID);
        }

        #region Methods
        /// <summary>
        /// boolean indicating if object has been loaded
        /// </summary>
        /// <param name="CanceledObjectID"><see cref="int"/></param>
        /// <returns>True on success, false otherwise</returns>
        public virtual bool Load(int CanceledObjectID)
        {
            // Builds the filter text for the Load(string) overload; for example, 5 becomes "
            // CanceledObjectID = 5".
            return Load(" CanceledObjectID = " + CanceledObjectID);
        }

        /// <summary>
        /// Overridten fill method used to populate variables from database
        /// </summary>
        /// <param name="reader">IDataReader</param>
        public virtual void Fill(IDataReader reader)
        {

            // Columns are read by position, so the query must return them in this order, 0 to 8.
            // Most values go straight into backing fields and leave dirty untouched, but CaseID
            // and Description go through their setters and can set it.
            _CanceledObjectID = reader.GetInt32(0);
            this._CaseItemID = reader.IsDBNull(1) ? 0 : reader.GetInt32(1);
            this.CaseID = reader.IsDBNull(2) ? 0 : reader.GetInt32(2);
            this.Description = reader.IsDBNull(3) ? "" : reader.GetString(3);
            _CancelReasonID = reader.GetInt32(4);
            this._InvoiceID = reader.IsDBNull(5) ? 0 : reader.GetInt32(5);
            this._EmployeeID = reader.IsDBNull(6) ? 0 : reader.GetInt32(6);
            // A null time is stored as MinValue, which the getter later treats as unset and
            // replaces with the read time.
            this._CanceleationTime = reader.IsDBNull(7) ? DateTime.MinValue : reader.GetDateTime(7);
            // A null machine name becomes "", not null, so the getter will not substitute the
            // local machine name.
            this._MachineName = reader.IsDBNull(8) ? "" : reader.GetString(8);
           

          
        }
		/// <summary>
        /// Overridten fill method used to populate variables from database from a datarow
        /// </summary>
        /// <param name="reader">DataRow</param>
        public virtual void Fill(DataRow dr)
        {
            // Each property found by TypeDescriptor is copied from the column of the same name,
            // through its setter, so changed values set dirty.
            foreach (PropertyDescriptor prop in TypeDescriptor.GetProperties(this))
            {
                if (!prop.IsReadOnly)
                {
                    try
                    {
                        // Indexing a missing column throws; the catch below skips that property
                        // and leaves it unchanged.
                        if (!dr[prop.Name].Equals(DBNull.Value))
                        {
                            // The target type comes from the property's current value, and reading
                            // it runs the getter first, so the time and machine defaults are
                            // applied before conversion. A property whose current value is null
                            // throws here and is skipped, as is any failed conversion.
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
		 #region Static Functions
        public static void CancelObject(CancelObjectType ObjectType, int ObjectID, int CaseID, int CancelReasonID, string Description)
        {
            // An ObjectID of 0 means there is nothing to cancel, so no record is created or saved.
            if (ObjectID == 0)
                return;
            CanceledObject co = new CanceledObject();
            co.CancelReasonID = CancelReasonID;
            // The cancellation is attributed to the user returned by Services.CurrentUser.
            co.EmployeeID=Services.CurrentUser.ID;
            co.Description = Description;
            co.CaseID = CaseID;
            // Only these three types store ObjectID; any other value leaves just the CaseID
            // argument on the record.
            switch (ObjectType)
            {
                case  CancelObjectType.CaseItem:
                      co.CaseItemID= ObjectID;
                      break;
                case CancelObjectType.JobCase:
                      // For a job case, ObjectID replaces the CaseID argument set above; for
                      // example, (JobCase, 42, 7, ...) saves CaseID 42 and drops the 7.
                      co.CaseID = ObjectID;
                      break;
                case CancelObjectType.InvoiceCode:
                      co.InvoiceID = ObjectID;
                      break;            
            }
            // CanceleationTime and MachineName are not set here; they take their defaults whenever
            // they are first read.
            co.Save();
        }
        #endregion

    }
    #endregion
}
