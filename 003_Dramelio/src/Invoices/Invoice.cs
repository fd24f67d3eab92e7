using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Logging;
using Dramelio.Order;
using Dramelio.Templates;
using Dramelio.UserDefinedFields;

namespace Dramelio.Invoices
{
    /// <summary>
    /// A bill made of a case (table Bills): the case's lines carry the bill's Code
    /// (CaseItem.BillCode), so Items are the lines billed on it.
    /// </summary>
    [Serializable]
    [XmlRoot("Bills")]
    [DBTable("Bills", new string[] { "ID" }, "ID")]
    public class Invoice : TORVARABase
    {
        private JobCase _ParentCase;
        private InvoiceItems _Items;
        private UDFItemCollection _Attributes;
        private InvBillingInfo _BillingInfo;
        protected string mLog = "";
        // Set once the row was read whole (Fill) or written; InvoiceCollection makes bills from
        // a few columns only, and the values the others had then tell whether they were set since.
        private bool _FullyRead;
        private bool _ExportedAsBuilt;
        private string _TxnIDAsBuilt;

        public Invoice()
        {
            Code = "";
            InvDate = DateTime.Today;
        }

        public Invoice(JobCase ParentCase) : this()
        {
            _ParentCase = ParentCase;
            if (ParentCase != null) CaseID = ParentCase.ID;
        }

        /// <summary>
        /// The bill of that code, read whole.
        /// </summary>
        public Invoice(string code) : this()
        {
            LoadRow(Fill, null, BaseSelSql + " where Code=@Code", new SqlParameter("Code", code));
        }

        #region Fields
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }

        [DBField("Code", SqlDbType.VarChar, false)]
        public virtual string Code { get; set; }

        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; set; }

        [DBField("InvDate", SqlDbType.DateTime, false)]
        public virtual DateTime InvDate { get; set; }

        [DBField("UserID", SqlDbType.Int, false)]
        public virtual int UserID { get; set; }

        /// <summary>
        /// Set once the bill is sent to the accounting program.
        /// </summary>
        [DBField("Exported", SqlDbType.Bit, false)]
        public virtual bool Exported { get; set; }

        /// <summary>
        /// The bill's transaction ID in the accounting program.
        /// </summary>
        [DBField("TxnID", SqlDbType.VarChar, true)]
        public virtual string TxnID { get; set; }
        #endregion

        #region Properties
        /// <summary>
        /// Setting false takes the bill's values as stored (InvoiceCollection builds loaded bills
        /// that way).
        /// </summary>
        [Browsable(false), XmlIgnore]
        public override bool dirty
        {
            get { return base.dirty; }
            set
            {
                base.dirty = value;
                if (value) return;
                MarkClean();
                _ExportedAsBuilt = Exported;
                _TxnIDAsBuilt = TxnID;
            }
        }

        /// <summary>
        /// All columns of Bills, to be followed by joins and a where clause.
        /// </summary>
        public static string BaseSelSql
        {
            get { return "Select Bills.* from Bills "; }
        }

        [Browsable(false), XmlIgnore]
        public virtual JobCase ParentCase
        {
            get
            {
                if (_ParentCase == null && CaseID > 0) _ParentCase = JobCaseDataSource.Load(CaseID, DBContext);
                return _ParentCase;
            }
        }

        /// <summary>
        /// The case lines billed on this bill.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual InvoiceItems Items
        {
            get
            {
                if (_Items == null)
                {
                    _Items = new InvoiceItems(ParentCase);
                    _Items.Load(CaseID, Code, DBContext);
                }
                return _Items;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual UDFItemCollection Attributes
        {
            get { return _Attributes ?? (_Attributes = new UDFItemCollection(typeof(Invoice).Name, ID, DBContext)); }
        }

        /// <summary>
        /// Where and how the bill is sent: the client's billing address with the bill's terms.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual InvBillingInfo BillingInfo
        {
            get
            {
                if (_BillingInfo == null)
                {
                    _BillingInfo = new InvBillingInfo();
                    if (ParentCase != null && ParentCase.ClientID > 0)
                        _BillingInfo.Load(ParentCase.ClientID, ContactInfoType.Client, AddressType.Billing, DBContext);
                    if (ParentCase != null) _BillingInfo.DueDate = ParentCase.DueDate;
                }
                return _BillingInfo;
            }
        }

        /// <summary>
        /// The record of sending the bill away; each value set is added as a line.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual string Log
        {
            get { return mLog; }
            set { mLog += value + Environment.NewLine; }
        }

        /// <summary>
        /// Set when a bill already sent is to be sent again.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual bool ReExported { get; set; }
        #endregion

        #region Methods
        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            _FullyRead = true;
            MarkClean();
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// A bill has no lines of its own to write; the lines keep its code.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (ParentCase != null && ParentCase.ID > 0) CaseID = ParentCase.ID;
            if (ID == 0 && UserID == 0 && Services.CurrentUser != null) UserID = Services.CurrentUser.ID;
            if (ID > 0 && !_FullyRead && dirty)
            {
                var unread = new System.Collections.Generic.HashSet<string>(StringComparer.OrdinalIgnoreCase);
                if (Exported == _ExportedAsBuilt) unread.Add("Exported");
                if (TxnID == _TxnIDAsBuilt) unread.Add("TxnID");
                this.CompleteFields("Bills", "ID", ID, unread, dcon);
            }
            int ret = base.Save(dcon);
            _FullyRead = true;
            return ret;
        }

        /// <summary>
        /// Reads the billing details again before the bill is sent to the accounting program.
        /// </summary>
        public virtual void ReadQBInfo()
        {
            _BillingInfo = null;
            BillingInfo.ToString();
        }

        /// <summary>
        /// Records whether the bill has been sent to the accounting program, with its TxnID (on
        /// dcon when given).
        /// </summary>
        public virtual void MarkSync(DataCon dcon, bool Synced)
        {
            Exported = Synced;
            DbTools.ExecuteNonQuery("Update Bills Set Exported=@Exported , TxnID=@TxnID where ID=@ID", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter("Exported", Synced), new SqlParameter("TxnID", (object)TxnID ?? DBNull.Value), new SqlParameter("ID", ID) }, dcon);
            MarkClean();
        }

        public virtual void DeleteMe(string Reason)
        {
            Delete(Reason, true, null);
        }

        /// <summary>
        /// Deletes the bill: its lines are let go of its code, and the reason is kept as a
        /// cancellation when LogIt is set. Runs on dcon when given (the caller commits).
        /// </summary>
        public virtual void Delete(string Reason, bool LogIt, DataCon dcon)
        {
            OnConnection(dcon, con =>
            {
                IDataParameter[] parms = new IDataParameter[] { new SqlParameter("Code", Code ?? "") };
                DbTools.ExecuteNonQuery("Update CurrentCaseItems Set BillCode = null , Billed = 0 where BillCode=@Code", DataCon.ConnectionString, parms, con);
                Delete(con, "");
            });
            if (LogIt)
            {
                CanceledObject.CancelObject(CancelObjectType.InvoiceCode, ID, CaseID, 0, Reason);
                LogItems.Add("Deleting invoice " + Code + " : " + Reason, ActionType.Delete, ID, GADocumentType.Invoice, CaseID);
            }
            if (_ParentCase != null && _ParentCase.Invoices.Contains(this)) _ParentCase.Invoices.Remove(this);
        }

        /// <summary>
        /// The template of the given kind filled with this bill and its case.
        /// </summary>
        public virtual BaseTemplate GetTemplate(TemplateType type)
        {
            BaseTemplate template = BaseTemplates.GetTemplate(type);
            if (template == null) throw new Exception("There is no " + type + " template");
            template = template.Clone();
            template.InnerObjects.Add(this);
            if (ParentCase != null) template.InnerObjects.Add(ParentCase);
            return template;
        }
        #endregion
    }
}
