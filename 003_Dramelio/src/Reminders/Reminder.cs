/*
 * Models a recurring reminder stored in the Reminders table and expands it into dated occurrence
 * rows (ReminderItem, table ReminderSheet) for the current calendar year. A full save writes the
 * Reminders row, then any employee list already in memory, then regenerates the sheet, all on one
 * transaction. CreateSheetForYear checks ReminderCreationLog to decide whether old unactioned rows
 * must be deleted first. baseCreateForthisYear then fills Items, saves them and logs the year
 * through AddYearFlag. Setting CurrentDateTime on a stored reminder changes Save so that it edits
 * only the occurrence due at that exact moment, found through CurrentItem. Load reads one row by
 * column position in Fill, and Delete only changes Status.
 */
using System;
using System.ComponentModel;
using System.Text;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;
using System.Data;
using System.Xml.Serialization;
using System.Web.UI.WebControls;
using System.Windows.Forms;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Data.Tools;
using Dramelio.Exceptions;
using Dramelio.Companies;
using System.Linq;
using Dramelio.Infrastructure;

namespace Dramelio.Reminders
{
    [Serializable()]  
    [DBTable("Reminders", new[] { "ReminderID" }, "ReminderID", "FillPricekey")]
    [XmlRoot("Reminders")]
    public class Reminder : CompanyBusinessObject
    {
        #region Private Members
        
        private int _ReminderID;
        private string _Description;
        private string _ReminderName;
        private DateFrequentlyType _Frequently;
        // Cache for CurrentItem; it stays null until a sheet row matching CurrentDateTime is
        // found, and it is not cleared when CurrentDateTime changes later.
        private ReminderItem _CurrentItem;
        private Dramelio.Common.ObjectStatus _Status;
        private System.DateTime _StartDate;
        private ReminderItemCollection _Items;
        private System.DateTime _CreateDate;
        private int _CreateBy;
        // Frequently as it was last read by Fill.
        private DateFrequentlyType _OriginalFrequently;
        private ReminderEmployeeCollection _employees;
        private ReminderType _Type;
        
        #endregion Private Members
        
        #region Public Constructors
        
        #region Reminder()
		/// <summary>
		/// The constructor of the class.
		/// </summary>
		public Reminder() : this(0)
		{
		}
		#endregion Reminder()
		
		#region Reminder(int ReminderID)
		/// <summary>
		/// The contructor with ReminderID
		/// </summary>
        /// <param name="reminderID">ReminderID</param>
        public Reminder(int reminderID)
        {
            // Starts as an empty string, so a new reminder, or one whose ReminderName column is
            // NULL (Fill skips NULLs), still gives ToString a non-null name.
            this.ReminderName = "";
            MyType = CompanyObjectType.Reminders;
            // Only a positive ID triggers a database read; 0 builds an unsaved reminder with
            // default values.
            if (reminderID > 0)
            {
                this.Load(reminderID);
            }
            this.ValidateObject += new ValidateEventHandler(OnValidateObject);
        }

       
        #endregion Reminder(int ReminderID)
        
        #endregion Public Constructors
        #region ValidateEvents
        // Fills required fields that still hold their defaults. A StartDate or CreateDate of
        // DateTime.MinValue becomes the present time, and a CreateBy of 0 becomes the current
        // user's ID; values already set are kept.
        private void OnValidateObject()
        {
            this.StartDate = StartDate == DateTime.MinValue ? DateTime.Now : StartDate;
            this.CreateDate = CreateDate == DateTime.MinValue ? DateTime.Now : CreateDate;
            this.CreateBy = CreateBy != 0 ? CreateBy : Dramelio.Common.Services.CurrentUser.ID;
        } 
        #endregion

        #region Public Properties
        
        #region ReminderID
        /// <summary>
		/// ReminderID
		/// </summary>
        [Browsable(false)]
		[DBField("ReminderID", System.Data.SqlDbType.Int, false, false)]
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
        
        #region ReminderName
        /// <summary>
		/// ReminderName
		/// </summary>
		[DBField("ReminderName", System.Data.SqlDbType.NVarChar, false, false)]
        public virtual string ReminderName
        {
            get
            {
                return _ReminderName;
            }
            set
            {
                _ReminderName = value;
            }
        }
        #endregion ReminderName
        public override string ToString() { return ReminderName; }
        
        #region Frequently
        /// <summary>
		/// Frequently
		/// </summary>
		[DBField("Frequently", System.Data.SqlDbType.Int, false, false)]
        public virtual Dramelio.Reminders.DateFrequentlyType Frequently
        {
            get
            {
                return _Frequently;
            }
            set
            {
                _Frequently = value;
            }
        }
        #endregion Frequently

        #region Type
        /// <summary>
        /// Type
        /// </summary>
        [DBField("Type", System.Data.SqlDbType.Int, false, false)]
        public virtual Dramelio.Reminders.ReminderType Type
        {
            get
            {
                return _Type;
            }
            set
            {
                _Type = value;
            }
        }
        #endregion Type

        #region Status
        /// <summary>
		/// Status
		/// </summary>
		[DBField("Status", System.Data.SqlDbType.Int, false, false)]
        public virtual Dramelio.Common.ObjectStatus Status
        {
            get
            {
                return _Status;
            }
            set
            {
                _Status = value;
            }
        }
        #endregion Status
        
        #region StartDate
        /// <summary>
		/// StartDate
		/// </summary>
		[DBField("StartDate", System.Data.SqlDbType.DateTime, false, false)]
        public virtual System.DateTime StartDate
        {
            get
            {
                return _StartDate;
            }
            set
            {
                _StartDate = value;
            }
        }
        #endregion StartDate
        #region 
        // Built once, on first read, from the ReminderID and CurrentConnection held at that
        // moment; later changes to either do not rebuild it. baseCreateForthisYear appends to this
        // same collection and saves all of it.
        public virtual ReminderItemCollection Items
        {
            get
            {
                if (_Items == null)

                    _Items = new ReminderItemCollection(ReminderID, CurrentConnection);
              
                return _Items;
            }
            protected set { _Items = value; }
        } 
        #endregion


        #region Employees
        // Loaded on first read for the current ReminderID. Save writes the list back only when
        // this has happened or a list was assigned, because it checks the field rather than this
        // property.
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

        #region CreateDate
        [Browsable(false)]
        [DBField("CreateDate", System.Data.SqlDbType.DateTime, true, false)]
        public virtual DateTime CreateDate
        {
            get { return _CreateDate; }
            set { _CreateDate = value; }
        }
        #endregion CreateDate

        #region CreateBy
        [Browsable(false)]
        [DBField("CreateBy", System.Data.SqlDbType.Int, false, false)]
        public virtual int CreateBy
        {
            get { return _CreateBy; }
            set { _CreateBy = value; }
        }
        #endregion CreateBy
     
        // When not DateTime.MinValue on a stored reminder, Save edits only the ReminderSheet row
        // whose DueDate equals this value, instead of saving the whole reminder.
        public virtual DateTime CurrentDateTime
        { get; set; }


        // Finds this reminder's sheet row whose DueDate equals CurrentDateTime exactly, time part
        // included, and caches it. A miss returns null and runs the query again on the next read.
        private ReminderItem CurrentItem
        {
            get
            {

                if (_CurrentItem == null)
                {
                    // Without a moment to match, the lookup cannot run, so it throws instead of
                    // returning null.
                    if (CurrentDateTime == System.DateTime.MinValue)
                    {
                        throw new TORVARAExecption("Current reminder item date is not set ");
                    }
                    var sqlParams = new System.Data.SqlClient.SqlParameter[1];

                    // The date is passed as a parameter, while ReminderID, an int, is concatenated
                    // into the command text.
                    sqlParams[0] = new System.Data.SqlClient.SqlParameter("CrDate", CurrentDateTime);

                    //Try to find  Crerrent Date Reminder

                    object resObj = DbTools.ExecuteScaller("Select ReminderItemID from ReminderSheet where ReminderID=" + ReminderID + " and DueDate=@CrDate", sqlParams, Dramelio.Common.Services.ConnectionString, CurrentConnection);

                    // Both no row (null) and a NULL column leave _CurrentItem null.
                    if (resObj != null && !AConv.IsDBNull(resObj))
                    {
                        int itemID = AConv.ToInt(resObj);
                        // Loaded through this reminder's CurrentConnection, which the ReminderItem
                        // constructor keeps for its Load.
                        _CurrentItem = new ReminderItem(itemID, CurrentConnection);
                    }
                }
                return _CurrentItem;
            }

          
        }

     
        #endregion Public Properties
        #region Methods
        // Records in ReminderCreationLog that the sheet for year yy has been built. The UPDATE
        // writes the same values back and serves only to detect an existing row through its
        // affected-row count. When that count is 0 the INSERT adds the row, so repeated calls
        // never duplicate it. Any failure rolls Dcon back and rethrows.
        private void AddYearFlag(DataCon Dcon, int yy)
        {
            try
            {
                Dcon.CommandType = CommandType.Text;
                string upQry = "Update ReminderCreationLog set ReminderID =" + ReminderID
                              + " ,year =" + yy
                              + " where ReminderID = " + ReminderID + " and year=" + yy;
                
                string ReminderQry = "Insert Into ReminderCreationLog (ReminderID , Year) Values(" + ReminderID + "," + yy + ")";
                Dcon.CommandText = upQry;
                if (Dcon.ExecuteNonQuery() == 0)
                {
                    Dcon.CommandText = ReminderQry;
                    Dcon.ExecuteNonQuery();

                }
                
            }
            catch (Exception)
            {
                Dcon.RollBack();
                throw;
            }
        }


        // Adds one item due at StartDate, then steps by the frequency while the next date stays in
        // StartDate's year. It then saves every entry in Items on dcon and logs the current year.
        // Example: Weekly from 2024-12-20 gives 12-20 and 12-27, because 2025-01-03 fails the year
        // test. Once, Yearly and any other value yield only the StartDate item.
        private void baseCreateForthisYear(DataCon dcon)
        {
            var currDate = this.StartDate;
            ReminderItem item = new ReminderItem();
            item.ReminderID = ReminderID;
            item.DueDate = StartDate;
            this.Items.Add(item);
            switch (Frequently)
            {
                case DateFrequentlyType.Daily:
                    currDate = StartDate;
                    // Each pass tests the next date before moving to it, so from 2024-12-30 only
                    // 12-31 is added.
                    while (currDate.AddDays(1).Year == StartDate.Year)
                    {
                        currDate = currDate.AddDays(1);
                        item = new ReminderItem();
                        item.ReminderID = ReminderID;
                        item.DueDate = currDate;
                        this.Items.Add(item);
                    }
                    break;
                case DateFrequentlyType.Weekly:
                    currDate = StartDate;
                    while (currDate.AddDays(7).Year == StartDate.Year)
                    {

                        currDate = currDate.AddDays(7);
                        item = new ReminderItem();
                        item.ReminderID = ReminderID;
                        item.DueDate = currDate;
                        this.Items.Add(item);
                    }
                    break;
                case DateFrequentlyType.Biweekly:
                    currDate = StartDate;
                    while (currDate.AddDays(14).Year == StartDate.Year)
                    {

                        currDate = currDate.AddDays(14);
                        item = new ReminderItem();
                        item.ReminderID = ReminderID;
                        item.DueDate = currDate;
                        this.Items.Add(item);
                    }
                    break;
                // Counts months instead of testing the year: offsets 1 through 12 minus
                // StartDate.Month, each taken from StartDate rather than from the previous date.
                // Starting 03-31 gives 04-30, 05-31 and so on to 12-31, which is nine items;
                // starting in December gives none.
                case DateFrequentlyType.Monthly:
                    var month = StartDate.Month;
                    for (month = StartDate.Month; month < 12; month++)
                    {
                        item = new ReminderItem();
                        item.ReminderID = ReminderID;
                        item.DueDate = StartDate.AddMonths(month - StartDate.Month + 1);
                        this.Items.Add(item);
                    }
                    break;
                case DateFrequentlyType.Bimonthly:
                    currDate = StartDate;
                    // Each step starts from the previous date: from 2024-08-31 this adds 10-31 and
                    // 12-31, and from November or December it adds nothing.
                    while (currDate.AddMonths(2).Year == StartDate.Year)
                    {
                        currDate = currDate.AddMonths(2);
                        item = new ReminderItem();
                        item.ReminderID = ReminderID;
                        item.DueDate = currDate;
                        this.Items.Add(item);
                    }
                    break;
                case DateFrequentlyType.Once:
                case DateFrequentlyType.Yearly:
                    break;
                default:
                    break;
            }
            // Saves every entry in Items, not only those added above, and first stamps each one
            // with the current ReminderID.
            for (int i = 0; i <= Items.Count - 1; i++)
            {
                Items[i].ReminderID = ReminderID;
                Items[i].Save(dcon);
            }
           
            // Logs the year of DateTime.Now, not of StartDate, because that is the year
            // CreateSheetForYear looks up.
            this.AddYearFlag(dcon, DateTime.Now.Year);
        }
        // Regenerates this reminder's occurrences on Dcon. When the ReminderCreationLog lookup for
        // this reminder and the current year converts to 0, items are simply generated. Otherwise
        // every ReminderSheet row of this reminder with Action 0 (ReminderAction.Unspesified) is
        // deleted first, in any year, while rows with another action stay; then the items are
        // generated again.
        public void CreateSheetForYear(DataCon Dcon)
        {
            int result = DbTools.ExecuteScaller("Select ReminderID from ReminderCreationLog where ReminderID=" + ReminderID + " and Year=" + System.DateTime.Now.Year, connectionString: DataCon.ConnectionString, Dcon: Dcon).ToInt();
            if (result == 0 || Dramelio.Data.AConv.IsDBNull(result))
            {
                 baseCreateForthisYear(Dcon);
            }
            else
            {
                //Delete exist data
                DbTools.ExecuteNonQuery("Delete from ReminderSheet where Action=0 and  ReminderID="+this.ReminderID,
                    connectionString:DataCon.ConnectionString,
                    Dcon:Dcon);

                //Re Create
                baseCreateForthisYear(Dcon);

            }
        }
        #region Load
        /// <summary>
        ///  Loads a Reminder object from database.
        /// </summary>
        /// <param name="ReminderID">ReminderID</param>
		public virtual bool Load(int ReminderID)
        {

            // Opens the reader with the connection string only, passing no DataCon. Fill runs for
            // each returned row, and true is returned even when no row matched, which leaves the
            // fields unchanged.
            System.Data.IDataReader reader;
            string LoadItemSql;

            // The ID, an int, is appended to the base SELECT text taken from Sqls.
            LoadItemSql = Sqls.GetIt(SQPE.ReminderBase) + "  Where ReminderID = " + (ReminderID);

            //Load Reminder object
            reader = DbTools.ExecuteReader(LoadItemSql, connectionString: Dramelio.Data.DataCon.ConnectionString);
            try
            {
                while (reader.Read())
                {
                    ////Fill reader
                    Fill(reader);
                }
            }
            finally
            {
                if (reader != null) reader.Dispose();
            }

            return true;
        }
        #endregion 

        #region Save()
		/// <summary>
		/// Save Reminder object to database
		/// </summary>
		public virtual int Save()
        {
            return Save(null);
        }
        #endregion Save()

        #region Save(DataCon dcon)
		/// <summary>
		/// Save Reminder object to database
		/// </summary>
		/// <param name="dcon">DataCon</param>
        public virtual int Save(DataCon dcon)
        {
            // Passed by ref so that BeginDbTxn can hand back the connection used by every write
            // below, including the sheet rebuild.
            BeginDbTxn(ref dcon);
            try
            {
               
                // With a CurrentDateTime on a stored reminder, only the occurrence due at that
                // moment changes: it takes StartDate as its new due date and the reminder's
                // Description. The Reminders row, employees and sheet are left as they are. With no
                // occurrence due at that moment the save is refused.
                if (CurrentDateTime != DateTime.MinValue && ReminderID > 0)
                {
                    if (CurrentItem == null) throw new TORVARAExecption("No reminder instance is due at " + CurrentDateTime);
                    CurrentItem.DueDate = StartDate;
                    CurrentItem.Description = Description;
                    CurrentItem.Save(dcon);
                }
                else
                {
                    // Runs before the employee and sheet writes, which both use ReminderID.
                    base.Save(dcon);
                    // Checks the field rather than Employees, so a list that was never read is not
                    // loaded just to be written back.
                    if (_employees != null)
                    {
                        _employees.Save(ReminderID, dcon);
                    }
                    // Every full save rebuilds the sheet and replaces unactioned rows, even when
                    // the dates and frequency are unchanged.
                    CreateSheetForYear(dcon);
                }
                
                CommitDbTxn();
               
            }
            catch (Exception Ex)
            {
                // Rolls back the whole save, sheet included, and rethrows the original exception.
                RollBackDbTxn(Ex); throw;
            }
            finally
            { EndDbTxn(); }

            // Returns 1 on success; failures show up only as exceptions.
            return 1;
        }
        #endregion Save(DataCon dcon)
        
        #region Delete()
		/// <summary>
		/// Delete Reminder object to database
		/// </summary>
        public virtual void Delete()
        {
            // Soft delete: it opens a transaction with no caller connection and sets Status to 3
            // on the Reminders row. That row and its ReminderSheet rows stay in their tables.
            try
            {
                DataCon dcon = null;
                this.BeginDbTxn(ref dcon);

                //Mark Parents table as Deleted        
                CurrentConnection.CommandText = "Update Reminders Set Status =" + 3 + " where  ReminderID=" + this.ReminderID;
                CurrentConnection.ExecuteNonQuery();

                CommitDbTxn();
           

            }
            catch (Exception Ex)
            {
                RollBackDbTxn(Ex); throw;
            }
            finally
            { EndDbTxn(); }
        }
        #endregion Delete()
        #region Fill(IDataReaderreader)
		/// <summary>
		/// Fill results to Reminder object
		/// </summary>
		/// <param name="reader">IDataReader</param>
		public virtual void Fill(IDataReader reader)
        {

            // Columns are read by position in the order of the ReminderBase query: 0 ID, 1 name, 2
            // frequency, 3 status, 4 create date, 5 creator, 6 type, 7 description, 8 start date.
            // Column 0 is read without a NULL check; a NULL anywhere else leaves the property's
            // current value.
            ReminderID = reader.GetInt32(0);
            if (! reader.IsDBNull(1))
            {
                ReminderName = reader.GetString(1);
            }
            if (! reader.IsDBNull(2))
            {
                Frequently = (DateFrequentlyType)reader.GetValue(2).ToInt();
            }
            if (! reader.IsDBNull(3))
            {
                Status = (ObjectStatus)reader.GetValue(3).ToInt();
            }
            if (! reader.IsDBNull(4))
            {
                CreateDate = reader.GetDateTime(4);
            }
            if (! reader.IsDBNull(5))
            {
                CreateBy = reader.GetInt32(5);
            }
            if (!reader.IsDBNull(6))
            {
                Type = (ReminderType)reader.GetValue(6).ToInt();
            }
            // Taken after column 2, so it holds the loaded frequency, or the previous value when
            // that column was NULL.
            _OriginalFrequently = Frequently;
            if (!reader.IsDBNull(7))
            {
                Description = reader.GetString(7);
            }
            if (!reader.IsDBNull(8))
            {
                StartDate = reader.GetDateTime(8);
            }



        }
        #endregion Fill(IDataReaderreader)
        #endregion Methods
    }
}

namespace Dramelio.Reminders
{
    #region enums

    /// <summary>
    /// Stored as its int value in the Type column, so the members are positional from Normal = 0 to
    /// System = 6, and inserting a member would shift what stored values mean.
    /// </summary>
    public enum ReminderType { Normal, Payroll, InventorySummriesing, TaxesPreparation, ReorderGoods, Reservation, System }

    /// <summary>
    /// Completed and Complete are aliases of Done (1), so all three compare equal.
    /// </summary>
    public enum TaskStatusType
    {
        Incomplete = 0,
        Done = 1,
        InProgress = 2,
        UnSpesifed = 6,
        Completed = Done, Complete = Done
    }

    /// <summary>
    /// Stored in ReminderSheet.Action. CreateSheetForYear deletes only rows still at 0
    /// (Unspesified), so any other action keeps an occurrence through regeneration. Reschediled is
    /// an alias of Rescheduled (4).
    /// </summary>
    public enum ReminderAction
    {
        Unspesified = 0,
        Notdone = 1,
        Done = 2,
        Suspended = 3,
        Rescheduled = 4,
        Reschediled = Rescheduled, Later = 5
    }

    #endregion //enums

    #region interfaces

    /// <summary>
    /// Extends the generic Reminder repository with a LINQ-queryable source of ReminderItem
    /// occurrences.
    /// </summary>
    public interface IReminderRepository : IRepository<Reminder>
    {
        IQueryable<ReminderItem> QueryReminderItems();
    }

    #endregion //interface
}
