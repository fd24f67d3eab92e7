/*
 * Keeps a journal entry and its posting lines together. Lines are built in memory with AddDebitTxn
 * and AddCreditTxn, read lazily by TxnList, and written by Save after the entry row so each gets
 * the EntryID. Lookups, whether by EntryID or by the lines' case and document type, go through
 * LoadEntry, which drops the cached lines so they are read again for the loaded entry. DBContext
 * is handed to new lines and used for lazy reads, so an entry inside a caller's transaction works
 * on that connection. Value, TotalCredit and EquivValue are computed from the lines each time they
 * are read.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;

namespace Dramelio.Financial.Txns
{
    /// <summary>
    /// A journal entry (TxnEntries row) and its posting lines (Txns rows). Debits and credits are
    /// added with AddDebitTxn/AddCreditTxn and written together by Save.
    /// </summary>
    [Serializable]
    [XmlRoot("TxnEntries")]
    [DBTable("TxnEntries", new string[] { "EntryID" }, "EntryID", "FillPricekey", true)]
    public class JournalEntry : TORVARABase, IJournalEntry
    {
        // Top-level lines only. Null until TxnList is read, and reset by Fill and LoadEntry.
        TxnCollection _txns;

        public JournalEntry()
        {
            EntryDate = DateTime.Now;
            // A rate of 1 makes EquivValue equal Value until another rate is set.
            EquivRate = 1;
            CurrencyCode = "";
            Memo = "";
        }

        public JournalEntry(int EntryID) : this()
        {
            // An ID of zero or less leaves a new, empty entry.
            if (EntryID > 0) Load(EntryID);
        }

        public JournalEntry(DateTime EntryDate) : this()
        {
            this.EntryDate = EntryDate;
        }

        public JournalEntry(int CaseID, DateTime EntryDate, int ArchiveID, string Memo) : this(EntryDate)
        {
            this.CaseID = CaseID;
            this.ArchiveID = ArchiveID;
            this.Memo = Memo;
        }

        [DBField("EntryID", SqlDbType.Int, false, false)]
        public virtual int EntryID { get; protected set; }

        [DBField("ParentID", SqlDbType.Int, true, false)]
        public virtual int ParentID { get; set; }

        [DBField("EntryDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime EntryDate { get; set; }

        [DBField("CaseID", SqlDbType.Int, true, false)]
        public virtual int CaseID { get; set; }

        [DBField("CurrencyCode", SqlDbType.VarChar, true, false)]
        public virtual string CurrencyCode { get; set; }

        [DBField("EquivRate", SqlDbType.Decimal, false, false)]
        public virtual decimal EquivRate { get; set; }

        [DBField("ArchiveID", SqlDbType.Int, true, false)]
        public virtual int ArchiveID { get; set; }

        [DBField("VendorBillID", SqlDbType.Int, true, false)]
        public virtual int VendorBillID { get; set; }

        [DBField("PayrollPaymentID", SqlDbType.Int, true, false)]
        public virtual int PayrollPaymentID { get; set; }

        [DBField("CheckID", SqlDbType.Int, true, false)]
        public virtual int CheckID { get; set; }

        [DBField("Memo", SqlDbType.VarChar, true, false)]
        public virtual string Memo { get; set; }

        [DBField("CreateBy", SqlDbType.Int, false, false)]
        public virtual int CreateBy { get; protected set; }

        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate { get; protected set; }

        public virtual TxnCollection TxnList
        {
            get
            {
                if (_txns == null)
                {
                    _txns = new TxnCollection();
                    // Only lines without a parent are read here; child lines come through each
                    // Txn's Childrens.
                    if (EntryID > 0) _txns.Load("EntryID=" + EntryID + " and ParentID is Null", DBContext);
                }
                return _txns;
            }
        }

        // The setter replaces the cached list outright, and Save then writes whatever list is set.
        public virtual TxnCollection Transactions { get { return TxnList; } set { _txns = value; } }

        /// <summary>
        /// The amount of the entry: the sum of its debit lines.
        /// </summary>
        public virtual decimal Value { get { return TxnList.Sum(t => t.Debit); } }

        // Example: a debit line of 100 and a credit line of 100 give a Value of 100 and a
        // TotalCredit of 100; with an EquivRate of 1.5, EquivValue is 150.
        public virtual decimal TotalCredit { get { return TxnList.Sum(t => t.Credit); } }

        public virtual decimal EquivValue { get { return Value * EquivRate; } }

        public virtual Txn AddDebitTxn(int accountID, decimal amount, GADocumentType type, int VariantID = 0)
        {
            return AddTxn(accountID, 0, amount, type, VariantID);
        }

        public virtual Txn AddCreditTxn(int accountID, decimal amount, GADocumentType type, int VariantID = 0)
        {
            return AddTxn(accountID, amount, 0, type, VariantID);
        }

        Txn AddTxn(int accountID, decimal credit, decimal debit, GADocumentType type, int variantID)
        {
            // The line takes the entry's date and CaseID as they are at this call, and shares the
            // entry's DBContext.
            Txn t = TxnCollection.NewTxn(accountID, credit, debit, type, variantID, EntryDate, CaseID);
            t.DBContext = DBContext;
            TxnList.Add(t);
            return t;
        }

        public virtual Txn GetTxn(int AccountID)
        {
            return TxnList.GetTxn(AccountID);
        }

        public virtual Txn[] GetDebitTxns()
        {
            // Lines are picked by a nonzero amount. A line with zero on both sides appears in
            // neither list, and one with both amounts set appears in both.
            return TxnList.Where(t => t.Debit != 0).ToArray();
        }

        public virtual Txn[] GetCreditTxns()
        {
            return TxnList.Where(t => t.Credit != 0).ToArray();
        }

        /// <summary>
        /// Sets every line and child line to zero, so the caller can post the amounts again.
        /// </summary>
        public virtual void ClearValues()
        {
            // Reading Childrens first loads the children of saved lines from the database, so they
            // are zeroed too.
            foreach (Txn t in TxnList)
            {
                t.Credit = 0;
                t.Debit = 0;
                foreach (Txn c in t.Childrens)
                {
                    c.Credit = 0;
                    c.Debit = 0;
                }
            }
        }

        public virtual bool Load(int EntryID)
        {
            return LoadEntry("EntryID=@ID", new SqlParameter("ID", EntryID));
        }

        /// <summary>
        /// Loads the entry that holds the postings of an object (a case, a bill) of one document
        /// type. With none found, the entry stays new and keeps the object's ID as its CaseID.
        /// </summary>
        public virtual bool Load(int CaseID, int InvoiceID, GADocumentType DocType)
        {
            // Example: CaseID 7 with InvoiceID 0 matches Txns rows for case 7 and that document
            // type only. A positive InvoiceID also compares InvoiceCode with the ID as text. The
            // highest EntryID sorts first.
            string where = "EntryID In (Select EntryID from Txns Where CaseID=@ID and DocumentType=" + (int)DocType;
            if (InvoiceID > 0) where += " and InvoiceCode=@Inv";
            where += ") Order By EntryID Desc";
            bool found = LoadEntry(where, new SqlParameter("ID", CaseID), new SqlParameter("Inv", InvoiceID.ToString()));
            // A miss leaves the entry unsaved but already tied to the object's ID, so lines added
            // next carry that CaseID.
            if (!found) this.CaseID = CaseID;
            return found;
        }

        bool LoadEntry(string where, params SqlParameter[] parms)
        {
            // Reads through DBContext. _txns is cleared whether or not a row was found.
            bool found = LoadRow(Fill, DBContext, "Select * from TxnEntries Where " + where, parms);
            _txns = null;
            return found;
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            _txns = null;
        }

        public virtual int Save()
        {
            // With no DBContext, Save(DataCon) opens a connection of its own.
            return Save(DBContext);
        }

        /// <summary>
        /// Writes the entry and all its lines on dcon; with no connection it opens, commits and
        /// closes one of its own.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (dcon == null) return OnConnection(null, Save);
            if (EntryDate == DateTime.MinValue) EntryDate = DateTime.Now;
            if (CreateDate == DateTime.MinValue) CreateDate = DateTime.Now;
            // CreateBy is set once, and only when an employee is logged in; otherwise it stays
            // zero.
            if (CreateBy == 0 && Services.IsEmployeeLoggedIn()) CreateBy = Services.CurrentUser.ID;
            // The entry row is written first so that EntryID is in place before the lines are
            // stamped with it.
            int ret = base.Save(dcon);
            foreach (Txn t in TxnList)
            {
                t.EntryID = EntryID;
                // A line keeps its own CaseID and takes the entry's only when its own is zero.
                if (t.CaseID == 0) t.CaseID = CaseID;
                t.Save(dcon);
            }
            return ret;
        }
    }
}
