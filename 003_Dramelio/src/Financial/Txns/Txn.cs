/*
 * Holds one posting line and the child lines under it. Child lines are either built in memory with
 * AddDebitTxn and AddCreditTxn or read lazily through Childrens. Save writes the line, then writes
 * its children with this line's TxnID as ParentID and its EntryID. Equivalent amounts are
 * recomputed from EquivRate on each save, and the account name is cached until AccountID changes.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;

namespace Dramelio.Financial.Txns
{
    /// <summary>
    /// One posting line of a journal entry: a debit or a credit on one account. A line may carry
    /// child lines (ParentID) in the same entry; VariantID keys a line to the object that made it.
    /// </summary>
    [Serializable]
    [XmlRoot("Txns")]
    [DBTable("Txns", new string[] { "TxnID" }, "TxnID", "FillPricekey", true)]
    public class Txn : TORVARABase, ITxn
    {
        // Null until Childrens is read or a child is added. Save writes children only when this is
        // set.
        TxnCollection _childrens;
        // Cached name for _accountID; the AccountID setter clears it when the ID changes.
        string _accountName;
        int _accountID;

        public Txn()
        {
            // A rate of 1 makes the equivalent amounts equal the plain ones.
            EquivRate = 1;
            InvoiceCode = "";
        }

        [DBField("TxnID", SqlDbType.Int, false, false)]
        public virtual int TxnID { get; protected set; }

        [DBField("EntryID", SqlDbType.Int, false, false)]
        public virtual int EntryID { get; set; }

        [DBField("ParentID", SqlDbType.Int, true, false)]
        public virtual int ParentID { get; set; }

        [DBField("AccountID", SqlDbType.Int, false, false)]
        public virtual int AccountID
        {
            get { return _accountID; }
            // Setting the same ID keeps the cached name; a different ID makes AccountName look the
            // name up again.
            set { if (_accountID != value) _accountName = null; _accountID = value; }
        }

        [DBField("CaseID", SqlDbType.Int, true, false)]
        public virtual int CaseID { get; set; }

        [DBField("InvoiceCode", SqlDbType.VarChar, true, false)]
        public virtual string InvoiceCode { get; set; }

        [DBField("TxnDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime TxnDate { get; set; }

        [DBField("DocumentType", SqlDbType.Int, false, false)]
        public virtual GADocumentType DocumentType { get; set; }

        [DBField("Credit", SqlDbType.Decimal, false, false)]
        public virtual decimal Credit { get; set; }

        [DBField("Debit", SqlDbType.Decimal, false, false)]
        public virtual decimal Debit { get; set; }

        [DBField("EquivCredit", SqlDbType.Decimal, false, false)]
        public virtual decimal EquivCredit { get; set; }

        [DBField("EquivDebit", SqlDbType.Decimal, false, false)]
        public virtual decimal EquivDebit { get; set; }

        [DBField("EquivRate", SqlDbType.Decimal, false, false)]
        public virtual decimal EquivRate { get; set; }

        [DBField("VariantID", SqlDbType.Int, true, false)]
        public virtual int VariantID { get; set; }

        [DBField("CompanyID", SqlDbType.Int, true, false)]
        public virtual int CompanyID { get; set; }

        // Debit minus credit: a debit of 100 gives 100, and a credit of 100 gives -100.
        public virtual decimal Balance { get { return Debit - Credit; } }

        public virtual string AccountName
        {
            get { return _accountName ?? (_accountName = Accountant.GetAccountName(AccountID)); }
        }

        /// <summary>
        /// The child lines, read on first use through the entry's connection.
        /// </summary>
        public virtual TxnCollection Childrens
        {
            get
            {
                if (_childrens == null)
                {
                    _childrens = new TxnCollection();
                    // A line never saved has no child rows yet, so it starts with an empty list.
                    if (TxnID > 0) _childrens.Load("ParentID=" + TxnID, DBContext);
                }
                return _childrens;
            }
        }

        public virtual Txn AddDebitTxn(int accountID, decimal amount, GADocumentType type, int VariantID = 0)
        {
            return AddChild(accountID, 0, amount, type, VariantID);
        }

        public virtual Txn AddCreditTxn(int accountID, decimal amount, GADocumentType type, int VariantID = 0)
        {
            return AddChild(accountID, amount, 0, type, VariantID);
        }

        Txn AddChild(int accountID, decimal credit, decimal debit, GADocumentType type, int variantID)
        {
            // Children take the parent's date and CaseID as they are at the time of the call.
            Txn t = TxnCollection.NewTxn(accountID, credit, debit, type, variantID, TxnDate, CaseID);
            t.DBContext = DBContext;
            Childrens.Add(t);
            return t;
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }

        /// <summary>
        /// Saves the line, then its children under its ID and entry.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (TxnDate == DateTime.MinValue) TxnDate = DateTime.Now;
            // CompanyID is filled from the current company only when a user is set and the line
            // has no company yet.
            if (CompanyID == 0 && Common.Services._currentUser != null) CompanyID = Common.Services.CurrentCompanyID;
            // Example: a credit of 200 at an EquivRate of 1.5 stores 300 as EquivCredit. The
            // equivalents are recomputed from Credit and Debit on each save.
            EquivCredit = Credit * EquivRate;
            EquivDebit = Debit * EquivRate;
            int ret = base.Save(dcon);
            if (_childrens != null)
                foreach (Txn child in _childrens)
                {
                    // Children are saved after the parent so they can take its TxnID as ParentID.
                    child.EntryID = EntryID;
                    child.ParentID = TxnID;
                    child.Save(dcon);
                }
            return ret;
        }

        /// <summary>
        /// Deletes the line and its children; a line never saved is only dropped from the next save.
        /// </summary>
        public virtual void Delete(DataCon dcon)
        {
            if (TxnID == 0)
            {
                MarkAsDeleted();
                return;
            }
            // Child rows are deleted by ParentID before base.Delete removes this row, both inside
            // the ReadCommitted transaction opened on the connection.
            OnConnection(dcon, con =>
            {
                con.Parameters.Clear();
                con.CommandText = "Delete from Txns Where ParentID=" + TxnID;
                con.Open(IsolationLevel.ReadCommitted);
                con.ExecuteNonQuery();
                base.Delete(con, "");
            });
        }
    }
}
