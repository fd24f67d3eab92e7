/*
 * Represents one dated occurrence of a reminder, a ReminderSheet row holding its due date, the
 * action taken on it and an optional description. Reminder's sheet generation creates these in
 * bulk, and Reminder.CurrentItem loads single ones, passing its connection so that the row is read
 * through it. Loading uses a base query from Sqls, saving goes through the base class, and the
 * parent Reminder and the employee list load lazily from ReminderID.
 */
using System;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Reminders;
using System.Xml.Serialization;
using Dramelio.Common;
using System.Data;
using System.ComponentModel;
using Dramelio.Companies;


namespace Dramelio.Reminders
{   
    [Serializable()]  
    [DBTable("ReminderSheet", new[] { "ReminderItemID" }, "ReminderItemID", "FillPricekey")]
    [XmlRoot("ReminderSheet")]
    public class ReminderItem : TORVARABase
    {
        #region Private Members
        private int _ReminderItemID;
        private int _ReminderID;
        private System.DateTime _DueDate;
        private ReminderAction _Action;
        private string _Description;
        // Cached parent, built on the first read of Reminder.
        private Reminder _reminder;
        private ReminderEmployeeCollection _employees;
        #endregion Private Members
        
        #region Public Constructors
		#region ReminderItem()
		/// <summary>
		/// The constructor of the class.
		/// </summary>
		public ReminderItem() : this(0, null)
		{
		}
		#endregion ReminderItem()
		
		#region ReminderItem(int ReminderItemID)
		/// <summary>
		/// The contructor with ReminderItemID
		/// </summary>
        /// <param name="reminderItemID">ReminderItemID</param>
		public ReminderItem(int reminderItemID,DataCon Dcon)
		{
			// Dcon is kept only when a positive ID is loaded; for 0 it is ignored and
			// CurrentConnection is left unset.
			if(reminderItemID > 0)
	        {
                // Set before Load so that the read goes through the caller's connection.
                CurrentConnection = Dcon;
				this.Load(reminderItemID);
			}
            this.ValidateObject += new GaBase.ValidateEventHandler(ReminderIte_ValidateObject);
		} 
		#endregion
		
		#endregion Public Constructors
		#region Public Properties
		#region ReminderItemID
		/// <summary>
		/// ReminderItemID
		/// </summary>
		[DBField("ReminderItemID", System.Data.SqlDbType.Int, false, false)]
        [Browsable(false)]
		public virtual int ReminderItemID
		{
			get
			{
				return _ReminderItemID;
			}
			set
			{
				_ReminderItemID = value;
			}
		}
		#endregion ReminderItemID
		#region ReminderID
		/// <summary>
		/// ReminderID
		/// </summary>
		[DBField("ReminderID", System.Data.SqlDbType.Int, false, false)]
        [Browsable(false)]
		public virtual int ReminderID
		{
			get
			{
				return _ReminderID;
			}
			set
			{
				_ReminderID = value;
			}
		} 
		#endregion ReminderID

		#region DueDate
		/// <summary>
		/// DueDate
		/// </summary>
		[DBField("DueDate", System.Data.SqlDbType.DateTime, false, false)]
		public virtual System.DateTime DueDate
		{
			get
			{
				return _DueDate;
			}
			set
			{
				_DueDate = value;
			}
		} 
		#endregion DueDate
		
		#region Action
		/// <summary>
		/// Action
		/// </summary>
		[DBField("Action", System.Data.SqlDbType.Int, false, false)]
		public virtual ReminderAction Action
		{
			get
			{
				return _Action;
			}
			set
			{
				_Action = value;
			}
		} 
		#endregion Action
        #region Description
        /// <summary>
        /// Description
        /// </summary>
        [DBField("Description", System.Data.SqlDbType.NVarChar, true, false)]
        public virtual string Description
        {
            get
            {
                return _Description;
            }
            set
            {
                _Description = value;
            }
        }
        #endregion Description
        #region Reminder
        // Built on first read from the ReminderID held at that moment. Reminder's constructor
        // loads the row when the ID is positive, reading through the connection string rather than
        // this item's connection.
        public virtual Reminder Reminder { get { return _reminder ?? (_reminder = new Reminder(this.ReminderID)); } protected set { _reminder = value; } }
        #endregion Reminder
        #region Employees
        // Loaded by ReminderID, the parent's ID, so this lists the same employees as the parent
        // Reminder's Employees rather than ones specific to this occurrence.
        public virtual ReminderEmployeeCollection Employees
        {
            get
            {
                if (_employees != null)
                {
                    return _employees;
                }
                else
                {
                    _employees = new ReminderEmployeeCollection();
                    _employees.Load(ReminderID);
                    return _employees;
                }
            }
            protected set { _employees = value; }
        }
        #endregion 

        #endregion Public Properties
        #region Methods 
        // A DueDate left at DateTime.MinValue becomes the present time at validation; an explicit
        // date is kept.
        private void ReminderIte_ValidateObject()
        {
            this.DueDate = DueDate == DateTime.MinValue ? DateTime.Now : DueDate;
        } 
        #region Load
        /// <summary>
        ///  Loads a _ReminderItem object from database.
        /// </summary>
        /// <param name="ReminderItemID">ReminderItemID</param>
		public virtual bool Load(int ReminderItemID)
        {
			// Reads through CurrentConnection when one is set (use_dc), otherwise with the
			// connection string alone. Each returned row fills this object, and true is returned
			// even when none matched.
			IDataReader reader;
            string LoadItemSql;


            // The item ID, an int, is appended to the base SELECT taken from Sqls.
            LoadItemSql = Sqls.GetIt(SQPE.ReminderItemBase) + "  Where ReminderItemID = " + (ReminderItemID);
			
			//Load _ReminderItem object
			reader = DbTools.ExecuteReader(LoadItemSql, connectionString: DataCon.ConnectionString, Dcon: CurrentConnection,
                use_dc:!(CurrentConnection==null));

            try
            {
                while (reader.Read())
                {
                    ////Fill reader
                    Fill(reader);
                }
            }
		    finally{
                if (reader != null) reader.Dispose();
            }
			return true;
        }
        #endregion Load
        #region Save()
		/// <summary>
		/// Save _ReminderItem object to database
		/// </summary>
		public virtual bool Save()
		{
			return Save(null);
		}
        #endregion Save()
        #region Save(DataCon dcon)
		/// <summary>
		/// Save _ReminderItem object to database
		/// </summary>
		/// <param name="dcon">DataCon</param>
		public virtual bool Save(DataCon dcon)
        {

            // True only when the base save reports exactly 1; Reminder's callers ignore this
            // result.
            return (base.Save(dcon) == 1);
        }
        #endregion Save(DataCon dcon)
		#region Fill(IDataReaderreader)
		/// <summary>
		/// Fill results to _ReminderItem object
		/// </summary>
		/// <param name="reader">IDataReader</param>
		public virtual void Fill(IDataReader reader)
        {

            // Columns 0 to 3 (ID, parent ID, due date, action) are read with typed getters and no
            // NULL check, so a NULL in any of them throws. Only column 4, the description, may be
            // NULL, and it then leaves the previous value.
            this.ReminderItemID = reader.GetInt32(0);
            this.ReminderID = reader.GetInt32(1);
            this.DueDate = reader.GetDateTime(2);
            // The int is cast without a range check, so a value that matches no ReminderAction
            // member is kept as it is.
            this.Action = (ReminderAction)reader.GetInt32(3);
            if (!reader.IsDBNull(4))
            {
                Description = reader.GetString(4);
            }     
        }
        #endregion Fill(IDataReaderreader)
        #endregion Methods
    }
    
}
