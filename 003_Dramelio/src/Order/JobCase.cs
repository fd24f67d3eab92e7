using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Xml.Serialization;
using Dramelio.Clients;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Invoices;
using Dramelio.Logging;
using Dramelio.Order.Expenses;
using Dramelio.Order.FilesObjects;
using Dramelio.Order.GuestComment;
using Dramelio.Order.OrderItems;
using Dramelio.Payments;
using Dramelio.Templates;
using Dramelio.UserDefinedFields;

namespace Dramelio.Order
{
    /// <summary>
    /// A case (order, ticket): a client's lines (Items), the charges worked on them (Expenses),
    /// the payments applied to it and the invoices (bills) made of it. Cases are kept in Cases;
    /// a POS order (POSOrder) works on CurrentCases, the cases not yet archived. A new case takes
    /// the table's next ID (a POS order is made by CreateNewPOSCase); a case copied under an ID of
    /// its own is written as new with that ID (NewCase). The parts are read on first use.
    /// </summary>
    [Serializable]
    [XmlRoot("Cases")]
    [DBTable("Cases", new string[] { "ID" }, "ID", null, true)]
    public class JobCase : TORVARABase, IJobCase
    {
        private CaseItemCollection _Items;
        private CaseExpenseCollection _Expenses;
        internal CasePaymentCollection CasePayment;
        private InvoiceCollection _Invoices;
        private CaseNoteCollection _Notes;
        private CaseGuestCommentCollection _GuestComments;
        private CaseEmployees _Employees;
        private CaseUDFCollection _Attributes;
        private CaseCommissions _Commissions;
        private JobCaseFiles _Files;
        private AddressBook _CandiateInfo;
        private Client _Client;
        private ClientUser _ClientContact;
        private string _ClientName;
        private DateTime _TimeIn;
        /// <summary>
        /// The billing details read by ReadQBInfo.
        /// </summary>
        protected InvBillingInfo BInfo;

        [field: NonSerialized]
        public event CaseItem.ValueChangedEventHandler ItemValueChanged;

        public JobCase()
        {
            TableName = CaseTable;
            OpenDate = DateTime.Now;
            DueDate = OpenDate;
            Status = CaseStatus.Opened;
            PersonName = "";
            PersonReference = "";
            CancelReason = "";
        }

        /// <summary>
        /// With fetch, the case is read at once (through dcn when one is given).
        /// </summary>
        public JobCase(int JobID, bool fetch, DataCon dcn = null) : this()
        {
            ID = JobID;
            if (fetch && JobID > 0) Load(JobID, dcn);
        }

        #region Fields
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }

        /// <summary>
        /// The archive (day close) the case went into, 0 while current.
        /// </summary>
        public virtual int ArchiveID { get; set; }

        /// <summary>
        /// ArchiveID as stored: NULL while the case is current.
        /// </summary>
        [DBField("ArchiveID", SqlDbType.Int, true)]
        [Browsable(false), XmlIgnore]
        public virtual object ArchiveIDValue
        {
            get { return ArchiveID == 0 ? null : (object)ArchiveID; }
            set { ArchiveID = AConv.ToInt(value); }
        }

        [DBField("CompanyID", SqlDbType.Int, false)]
        public virtual int CompanyID { get; protected set; }

        [DBField("TableID", SqlDbType.Int, false)]
        public virtual int TableID { get; set; }

        [DBField("ClientID", SqlDbType.Int, false)]
        public virtual int ClientID
        {
            get { return _ClientID; }
            set
            {
                if (_ClientID != value) { _Client = null; _ClientName = null; }
                _ClientID = value;
            }
        }
        private int _ClientID;

        [DBField("ClientContactID", SqlDbType.Int, false)]
        public virtual int ClientContactID
        {
            get { return _ClientContactID; }
            set
            {
                if (_ClientContactID != value) _ClientContact = null;
                _ClientContactID = value;
            }
        }
        private int _ClientContactID;

        /// <summary>
        /// Read only here; SetStatus changes it.
        /// </summary>
        [DBField("Status", SqlDbType.Int, false)]
        public virtual CaseStatus Status { get; protected set; }

        [DBField("Source", SqlDbType.Int, false)]
        public virtual CaseSource Source { get; set; }

        [DBField("OpenDate", SqlDbType.DateTime, false)]
        public virtual DateTime OpenDate { get; set; }

        [DBField("CloseDate", SqlDbType.DateTime, true)]
        public virtual DateTime CloseDate { get; set; }

        [DBField("DueDate", SqlDbType.DateTime, true)]
        public virtual DateTime DueDate { get; set; }

        [DBField("GuestCount", SqlDbType.Int, false)]
        public virtual int GuestCount { get; set; }

        [DBField("CreatorID", SqlDbType.Int, false)]
        public virtual int CreatorID { get; set; }

        [DBField("PriceListID", SqlDbType.Int, false)]
        public virtual int PriceListID { get; set; }

        [DBField("PersonName", SqlDbType.VarChar, true)]
        public virtual string PersonName { get; set; }

        [DBField("PersonReference", SqlDbType.VarChar, true)]
        public virtual string PersonReference { get; set; }

        [DBField("LockedByID", SqlDbType.Int, false)]
        public virtual int LockedByID { get; set; }

        [DBField("Paid", SqlDbType.Bit, false)]
        public virtual bool Paid { get; set; }

        [DBField("Exported", SqlDbType.Bit, false)]
        public virtual bool Exported { get; set; }

        [DBField("CancelReason", SqlDbType.VarChar, true)]
        public virtual string CancelReason { get; set; }

        [DBField("Mailto", SqlDbType.Int, false)]
        public virtual CaseMailTo Mailto { get; set; }
        #endregion

        #region Properties
        /// <summary>
        /// The table the case is kept in.
        /// </summary>
        protected virtual string CaseTable
        {
            get { return "Cases"; }
        }

        public virtual string Type
        {
            get { return GetType().Name; }
        }

        /// <summary>
        /// The number shown on the check.
        /// </summary>
        public virtual int DisplayID
        {
            get { return ID; }
        }

        /// <summary>
        /// Set on a case that has no row yet under its ID, so Save inserts it.
        /// </summary>
        [Browsable(false)]
        public virtual bool NewCase { get; set; }

        /// <summary>
        /// Set while a case is read in from outside; its lines are then saved even if archived.
        /// </summary>
        [Browsable(false)]
        public virtual bool IsImporting { get; protected set; }

        [Browsable(false), XmlIgnore]
        public virtual bool Selected { get; set; }

        /// <summary>
        /// When the guests came in; the open date until it is set.
        /// </summary>
        [DBField("TimeIn", SqlDbType.DateTime, true)]
        public virtual DateTime TimeIn
        {
            get { return _TimeIn == DateTime.MinValue ? OpenDate : _TimeIn; }
            set { _TimeIn = value; }
        }

        public virtual decimal SubTotal
        {
            get { return Items.SubTotal; }
        }

        public virtual decimal NetTotal
        {
            get { return Expenses.NetTotal; }
        }

        [Browsable(false), XmlIgnore]
        public virtual Client Client
        {
            get { return _Client ?? (_Client = new Client(ClientID)); }
        }

        public virtual string ClientName
        {
            get { return _ClientName ?? (_ClientName = ClientID > 0 ? Client.Name : ""); }
            set { _ClientName = value; }
        }

        [Browsable(false), XmlIgnore]
        public virtual ClientUser ClientContact
        {
            get
            {
                if (_ClientContact == null)
                {
                    _ClientContact = new ClientUser();
                    _ClientContact.Load(ClientContactID);
                }
                return _ClientContact;
            }
        }

        public virtual string ClientContactName
        {
            get { return ClientContact.Name; }
            set { ClientContact.Name = value; }
        }

        /// <summary>
        /// The guest's contact details (for a delivery or a reservation).
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual AddressBook CandiateInfo
        {
            get { return _CandiateInfo ?? (_CandiateInfo = new AddressBook(ID, ContactInfoType.Candidate, AddressType.General, DBContext)); }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseItemCollection Items
        {
            get
            {
                if (_Items == null)
                {
                    _Items = new CaseItemCollection(this);
                    _Items.Load(ID, DBContext);
                }
                return _Items;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseExpenseCollection Expenses
        {
            get
            {
                if (_Expenses == null)
                {
                    _Expenses = new CaseExpenseCollection(this);
                    _Expenses.Load(NewCase ? 0 : ID, TableID);
                }
                return _Expenses;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual CasePaymentCollection AppliedPayments
        {
            get
            {
                if (CasePayment == null)
                {
                    CasePayment = new CasePaymentCollection(this);
                    CasePayment.Load(ID, DBContext);
                }
                return CasePayment;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual InvoiceCollection Invoices
        {
            get
            {
                if (_Invoices == null)
                {
                    _Invoices = new InvoiceCollection(this);
                    if (ID > 0) _Invoices.Load(ID, DBContext);
                }
                return _Invoices;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseNoteCollection Notes
        {
            get
            {
                if (_Notes == null)
                {
                    _Notes = new CaseNoteCollection();
                    if (ID > 0) _Notes.Load(ID);
                }
                return _Notes;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseGuestCommentCollection GuestComments
        {
            get { return _GuestComments ?? (_GuestComments = new CaseGuestCommentCollection(this)); }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseEmployees Employees
        {
            get
            {
                if (_Employees == null)
                {
                    _Employees = new CaseEmployees(this);
                    _Employees.Load(ID, DBContext);
                }
                return _Employees;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseUDFCollection Attributes
        {
            get { return _Attributes ?? (_Attributes = new CaseUDFCollection(typeof(JobCase).Name, ID, DBContext)); }
        }

        [Browsable(false), XmlIgnore]
        public virtual CaseCommissions Commissions
        {
            get
            {
                if (_Commissions == null)
                {
                    _Commissions = new CaseCommissions(this);
                    if (ID > 0) _Commissions.Load(ID);
                }
                return _Commissions;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual JobCaseFiles Files
        {
            get
            {
                if (_Files == null)
                {
                    _Files = new JobCaseFiles(this);
                    if (ID > 0) _Files.Load();
                }
                return _Files;
            }
        }
        #endregion

        #region Events
        /// <summary>
        /// Tells the case's charges that a line changed (null: a line was taken away).
        /// </summary>
        internal void RaiseItemValueChanged(CaseItem Item)
        {
            if (ItemValueChanged != null) ItemValueChanged(Item);
        }
        #endregion

        #region Data access
        public virtual bool Load(int JobID, DataCon dcn = null)
        {
            bool found = LoadRow(r => this.FillFields(r), dcn, "Select * from " + CaseTable + " where ID=@ID", new SqlParameter("ID", JobID));
            NewCase = false;
            ResetParts();
            MarkClean();
            return found;
        }

        /// <summary>
        /// Reads the case, and at once its lines and payments when asked.
        /// </summary>
        public virtual bool Load(int JobID, bool LoadItems, bool LoadPayments)
        {
            bool found = Load(JobID, null);
            if (LoadItems) Items.ToString();
            if (LoadPayments) AppliedPayments.ToString();
            return found;
        }

        private void ResetParts()
        {
            _Items = null;
            _Expenses = null;
            CasePayment = null;
            _Invoices = null;
            _Notes = null;
            _GuestComments = null;
            _Employees = null;
            _Attributes = null;
            _Commissions = null;
            _Files = null;
            _CandiateInfo = null;
            _Client = null;
            _ClientContact = null;
            _ClientName = null;
        }

        /// <summary>
        /// Throws when the case may not be written now: it is archived, or locked by another
        /// user.
        /// </summary>
        internal bool IsSaveable(int CaseID, DataCon dcn)
        {
            if (ArchiveID > 0 && !IsImporting)
                throw new Exception("The data is archived you can not change it ,contact your adminstrator");
            if (IsLocked())
                throw new Exception("The " + GAApplicationSettings.PrintCaseTitle + " #" + CaseID + " is locked by another user");
            return true;
        }

        public virtual bool IsLocked()
        {
            return LockedByID != 0 && Services.CurrentUser != null && LockedByID != Services.CurrentUser.ID;
        }

        public virtual bool Save()
        {
            Save(null);
            return true;
        }

        /// <summary>
        /// Writes the case and the parts that were read, in one transaction (the caller's when
        /// dcn is given); changed charges and payments are posted to the books.
        /// </summary>
        public override int Save(DataCon dcn)
        {
            if (dcn == null) return OnConnection(null, Save);
            try
            {
                if (ID > 0 && !NewCase) IsSaveable(ID, dcn);
                if (ID == 0 || NewCase)
                {
                    if (CompanyID == 0) CompanyID = Services.CurrentCompanyID;
                    if (CreatorID == 0 && Services.CurrentUser != null) CreatorID = Services.CurrentUser.ID;
                    if (ID == 0) base.Save(dcn);
                    else InsertRow(dcn);
                    NewCase = false;
                }
                else if (dirty)
                    base.Save(dcn);
                if (_Items != null) _Items.Save(ID, dcn, false);
                if (_Expenses != null)
                {
                    // Changed charges are posted to the case's journal entry, then written.
                    _Expenses.Archive(dcn);
                    _Expenses.Save(dcn);
                }
                if (CasePayment != null && CasePayment.IsDirty) CasePayment.Save(ID, dcn);
                if (_Invoices != null) _Invoices.Save(dcn);
                if (_Notes != null) _Notes.Save(ID, dcn);
                if (_Employees != null) _Employees.Save(ID, dcn);
                if (_Attributes != null)
                {
                    _Attributes.ObjectID = ID;
                    _Attributes.Save(dcn);
                }
                if (_Commissions != null) _Commissions.Save(dcn);
            }
            catch (Exception ex)
            {
                LastError = ex.Message;
                throw;
            }
            return 1;
        }

        /// <summary>
        /// Inserts the row under the ID the case already has.
        /// </summary>
        private void InsertRow(DataCon dcn)
        {
            DBContext = dcn;
            DbTools.AssignParameters(this, DataCon.ExceCom.Insert);
            dcn.Parameters.AddWithValue("@ID", ID);
            dcn.Open(IsolationLevel.ReadCommitted);
            string sql = InsertStatment;
            sql = sql.Insert(sql.IndexOf('(') + 1, "[ID], ");
            dcn.CommandText = sql.Insert(sql.IndexOf("Values(", StringComparison.Ordinal) + 7, "@ID, ");
            dcn.CommandType = CommandType.Text;
            dcn.ExecuteNonQuery();
            MarkClean();
        }

        /// <summary>
        /// Marks the case deleted. A case with payments is kept; Silent returns false where it
        /// would throw.
        /// </summary>
        public virtual bool Delete(bool Silent = false)
        {
            try
            {
                AuthorizationCheck(ActionType.Delete, GetType(), ID);
                if (AppliedPayments.Count > 0)
                    throw new Exception("The " + GAApplicationSettings.PrintCaseTitle + " has payments, you cannot delete it");
                return SetStatus(CaseStatus.Deleted, "", null);
            }
            catch (Exception)
            {
                if (Silent) return false;
                throw;
            }
        }

        /// <summary>
        /// Takes the payments of one invoice off the case (all of them for invoice 0) and saves.
        /// </summary>
        public virtual void ClearPayments(int invoiceID)
        {
            foreach (CasePayment pmt in AppliedPayments.Where(p => invoiceID == 0 || p.InvoiceID == invoiceID).ToList())
                AppliedPayments.Remove(pmt);
            AppliedPayments.Save(ID, null);
        }
        #endregion

        #region Status
        /// <summary>
        /// Moves the case to a new status and writes it at once (on dcn when given, which the
        /// caller commits). Closing stamps the close date; reopening a closed case needs the
        /// Reopen right, cancelling records the reason.
        /// </summary>
        public virtual bool SetStatus(CaseStatus Stat, string CancelReason = "", DataCon dcn = null)
        {
            if (Stat == Status) return true;
            if (ArchiveID > 0)
                throw new Exception("This case is archived , cannot change it");
            switch (Stat)
            {
                case CaseStatus.Opened:
                    if (Status != CaseStatus.Opened) AuthorizationCheck(ActionType.Reopen, GetType(), ID);
                    break;
                case CaseStatus.Canceled:
                    AuthorizationCheck(ActionType.Cancel, GetType(), ID);
                    break;
                case CaseStatus.Deleted:
                    AuthorizationCheck(ActionType.Delete, GetType(), ID);
                    break;
                default:
                    AuthorizationCheck(ActionType.ChangeStatus, GetType(), ID);
                    break;
            }
            Status = Stat;
            if (Stat == CaseStatus.Closed) CloseDate = DateTime.Now;
            if (Stat == CaseStatus.Canceled) this.CancelReason = CancelReason ?? "";
            if (ID > 0 && !NewCase)
            {
                DbTools.ExecuteNonQuery("Update " + CaseTable + " Set Status=@Status , CloseDate=@CloseDate , CancelReason=@CancelReason where ID=@ID", DataCon.ConnectionString,
                    new IDataParameter[] { new SqlParameter("Status", (int)Stat),
                        new SqlParameter("CloseDate", CloseDate == DateTime.MinValue ? (object)DBNull.Value : CloseDate),
                        new SqlParameter("CancelReason", (object)this.CancelReason ?? DBNull.Value), new SqlParameter("ID", ID) }, dcn);
                LogItems.Add("Changing " + GAApplicationSettings.PrintCaseTitle + " #" + ID + " status to " + Stat
                    + (string.IsNullOrEmpty(CancelReason) ? "" : " : " + CancelReason), ActionType.ChangeStatus, ID);
            }
            return true;
        }

        public virtual void Reopen()
        {
            SetStatus(CaseStatus.Opened, "", null);
        }
        #endregion

        #region Billing
        public virtual Invoice BillCase()
        {
            return BillCase(null);
        }

        /// <summary>
        /// The invoice of the lines not billed yet: they are given the bill's code and saved with
        /// it. With nothing left to bill the last invoice is returned, or null when the case has
        /// none.
        /// </summary>
        public virtual Invoice BillCase(DataCon DbHandler)
        {
            List<CaseItem> unbilled = Items.Cast<CaseItem>()
                .Where(it => string.IsNullOrEmpty(it.BillCode) && it.Status != ObjectStatus.Voided && it.Status != ObjectStatus.InActive)
                .ToList();
            if (unbilled.Count == 0)
                return Invoices.Count > 0 ? Invoices[Invoices.Count - 1] : null;
            AuthorizationCheck(ActionType.Bill, GetType(), ID);
            Invoice inv = OnConnection(DbHandler, dcn =>
            {
                if (ID == 0 || NewCase || dirty) Save(dcn);
                Invoice added = Invoices.Add(DateTime.Today, ID);
                if (added == null) throw new Exception("Could not add an invoice to " + GAApplicationSettings.PrintCaseTitle + " #" + ID);
                added.Save(dcn);
                foreach (CaseItem it in unbilled)
                {
                    it.BillCode = added.Code;
                    it.Billed = true;
                }
                Items.Save(ID, dcn, false);
                return added;
            });
            LogItems.Add("Billing " + GAApplicationSettings.PrintCaseTitle + " #" + ID + " invoice " + inv.Code, ActionType.Bill, ID);
            return inv;
        }

        /// <summary>
        /// Bills what is left and closes the case.
        /// </summary>
        public virtual void BillCaseClose()
        {
            BillCase();
            SetStatus(CaseStatus.Closed, "", null);
        }

        /// <summary>
        /// Saves the case as paid: what is left is billed and the case closed.
        /// </summary>
        public virtual void Close()
        {
            Save();
            BillCaseClose();
        }

        /// <summary>
        /// Reads the billing details (the client's billing address, the due date and the guest's
        /// reference as PO number) for sending the case to the accounting program.
        /// </summary>
        public virtual void ReadQBInfo()
        {
            BInfo = new InvBillingInfo();
            if (ClientID > 0) BInfo.Load(ClientID, ContactInfoType.Client, AddressType.Billing, DBContext);
            BInfo.DueDate = DueDate;
            BInfo.PoNumber = PersonReference ?? "";
        }

        public virtual void CheckCharges()
        {
            CheckCharges(null);
        }

        /// <summary>
        /// Works the charges out again from the lines as they are (the check prints from this),
        /// and writes them when dcn is given.
        /// </summary>
        public virtual void CheckCharges(DataCon dcon)
        {
            Expenses.ProcessExpenses();
            if (dcon != null) Expenses.Save(dcon);
        }

        /// <summary>
        /// Prints the case through the full invoice template, with the extra fields given.
        /// </summary>
        public virtual void Print(string PrinterPath, IDictionary<string, object> ExPrintFields)
        {
            AuthorizationCheck(ActionType.Print, GetType(), ID);
            CheckCharges();
            BaseTemplate template = BaseTemplates.GetTemplate(TemplateType.InvoiceFull);
            if (template == null) throw new Exception("There is no invoice template to print with");
            template = template.Clone();
            template.InnerObjects.Add(this);
            if (ExPrintFields != null) template.ExtraFields = new Dictionary<string, object>(ExPrintFields);
            PrinterFunctions.PrintCommand(0, template.ToString(), PrinterPath);
            LogItems.Add("Printing " + GAApplicationSettings.PrintCaseTitle + " #" + ID, ActionType.Print, ID);
        }
        #endregion

        /// <summary>
        /// A copy with its own parts, read again for the copy's ID when used.
        /// </summary>
        public override object Clone()
        {
            JobCase copy = (JobCase)base.Clone();
            copy.ItemValueChanged = null;
            copy.ResetParts();
            return copy;
        }
    }
}
