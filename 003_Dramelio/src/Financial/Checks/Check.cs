/*
 * Stores a check with its expense lines, item lines and printed address, and mirrors the check as
 * one journal entry. Save writes the Checks row first. It then writes any expense lines and
 * address that were read or built, and calls PostEntry. PostEntry finds the entry by CheckID or
 * starts a new one, then sets one credit line on FromAccount and one debit line on ToAccount to
 * the check value. Expenses and Items are read lazily, and Fill drops them so a reload reads them
 * again. Delete removes the entry lines, the entry, and the expense, item and bill payment rows,
 * then the check itself, in that order and on one connection.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Financial.Txns;

namespace Dramelio.Financial.Checks
{
    /// <summary>
    /// A check paid from FromAccount (a bank or cash account) to ToAccount (the payee: a vendor,
    /// an employee). Saving posts its journal entry: credit FromAccount, debit ToAccount.
    /// </summary>
    [Serializable]
    [XmlRoot("Checks")]
    [DBTable("Checks", new string[] { "CheckID" }, "CheckID", "FillPricekey", true)]
    public class Check : TORVARABase, IQBTxnObject
    {
        // Load appends its Where clause to this shared select.
        public static string baseSelSQL = "Select * from Checks ";

        // Null until Expenses is first read. Save writes expense lines only when this is set, so a
        // check whose lines were never touched does not rewrite them.
        CheckExpenseCollection _expenses;
        // Null until Items is first read; Fill sets it back to null.
        List<CheckItem> _items;
        // Null until Info is first read. Save writes the address only when it is set.
        AddressBook _info;

        // A new check gets Normal status, the OtherCheck type, a print date of now, and empty text
        // fields rather than null.
        public Check()
        {
            Status = CheckStatus.Normal;
            Type = CheckType.OtherCheck;
            PrintDate = DateTime.Now;
            Name = "";
            Memo = "";
            CheckNum = "";
        }

        // An ID of zero or less skips the load and leaves a new check with the defaults above.
        public Check(int CheckID) : this()
        {
            if (CheckID > 0) Load(CheckID);
        }

        public Check(int FromAccount, int ToAccount, decimal Value, CheckType Type, string Name, DateTime DueDate, DateTime ExpireDate) : this()
        {
            this.FromAccount = FromAccount;
            this.ToAccount = ToAccount;
            this.Value = Value;
            this.Type = Type;
            // A null name is stored as an empty string, matching the default constructor.
            this.Name = Name ?? "";
            this.DueDate = DueDate;
            this.ExpireDate = ExpireDate;
        }

        [DBField("CheckID", SqlDbType.Int, false, false)]
        public virtual int CheckID { get; protected set; }

        [DBField("FromAccount", SqlDbType.Int, false, false)]
        public virtual int FromAccount { get; set; }

        [DBField("ToAccount", SqlDbType.Int, false, false)]
        public virtual int ToAccount { get; set; }

        [DBField("Value", SqlDbType.Decimal, false, false)]
        public virtual decimal Value { get; set; }

        [DBField("Type", SqlDbType.Int, false, false)]
        public virtual CheckType Type { get; set; }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual CheckStatus Status { get; set; }

        [DBField("Name", SqlDbType.VarChar, true, false)]
        public virtual string Name { get; set; }

        [DBField("CheckNum", SqlDbType.VarChar, true, false)]
        public virtual string CheckNum { get; set; }

        [DBField("Memo", SqlDbType.VarChar, true, false)]
        public virtual string Memo { get; set; }

        [DBField("PrintDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime PrintDate { get; set; }

        [DBField("DueDate", SqlDbType.DateTime, true, false)]
        public virtual DateTime DueDate { get; set; }

        [DBField("ExpireDate", SqlDbType.DateTime, true, false)]
        public virtual DateTime ExpireDate { get; set; }

        [DBField("TxnID", SqlDbType.VarChar, true, false)]
        public virtual string TxnID { get; set; }

        [DBField("SyncStatus", SqlDbType.Int, false, false)]
        public virtual SyncStatus SyncStatus { get; set; }

        [DBField("SyncDate", SqlDbType.DateTime, true, false)]
        public virtual DateTime SyncDate { get; set; }

        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate { get; protected set; }

        public virtual CheckExpenseCollection Expenses
        {
            get
            {
                // On first read, a saved check (CheckID above zero) loads its lines. A new check
                // starts with an empty collection, and Save later stamps its lines with the new
                // CheckID.
                if (_expenses == null)
                {
                    _expenses = new CheckExpenseCollection();
                    if (CheckID > 0) _expenses.Load(CheckID);
                }
                return _expenses;
            }
        }

        public virtual List<CheckItem> Items
        {
            get
            {
                // Read once per load. Fill sets the field back to null, so the next read queries
                // CheckItems again.
                if (_items == null)
                {
                    _items = new List<CheckItem>();
                    if (CheckID > 0)
                        using (IDataReader reader = DbTools.ExecuteReader("Select * from CheckItems Where CheckID=" + CheckID, null, DataCon.ConnectionString))
                            while (reader.Read())
                            {
                                CheckItem item = new CheckItem();
                                item.Fill(reader);
                                _items.Add(item);
                            }
                }
                return _items;
            }
        }

        /// <summary>
        /// The address printed on the check.
        /// </summary>
        public virtual AddressBook Info
        {
            // Built on first read with the current CheckID. For a new check that ID is zero, and
            // Save passes the real CheckID when it writes the address.
            get { return _info ?? (_info = new AddressBook(CheckID, ContactInfoType.Check, AddressType.General, null)); }
        }

        public virtual bool Load(int CheckID)
        {
            // Returns whether a row matched; Fill is the callback that copies the row into this
            // object.
            return LoadRow(Fill, null, baseSelSQL + " Where CheckID=@CheckID", new SqlParameter("CheckID", CheckID));
        }

        // Declared new, so it hides the inherited Fill. After the columns are copied, the lazy
        // lists are dropped so lines cached for an earlier check are not kept.
        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            _expenses = null;
            _items = null;
        }

        public virtual int Save()
        {
            // Passing null makes Save(DataCon) go through OnConnection for a connection of its
            // own.
            return Save(null);
        }

        /// <summary>
        /// Saves the check, its expense lines and its journal entry in one transaction.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            // With no connection, OnConnection supplies one and calls back into this method. The
            // check, its lines and its entry are then all written on that one connection.
            if (dcon == null) return OnConnection(null, Save);
            // CreateDate is set only when still empty, so it keeps the first save's time;
            // PrintDate falls back to now if it was cleared.
            if (CreateDate == DateTime.MinValue) CreateDate = DateTime.Now;
            if (PrintDate == DateTime.MinValue) PrintDate = DateTime.Now;
            // The check row is written before anything keyed by CheckID, because the expense
            // lines, the address and the journal entry all take their CheckID from it.
            int ret = base.Save(dcon);
            if (_expenses != null)
                foreach (CheckExpense item in _expenses)
                {
                    // Each line is stamped with the check's ID, which matters for lines added
                    // before the check was first saved.
                    item.CheckID = CheckID;
                    item.Save(dcon);
                }
            if (_info != null) _info.Save(CheckID, ContactInfoType.Check, AddressType.General, dcon);
            // Posted on every save, so the entry follows the current value, accounts and print
            // date.
            PostEntry(dcon);
            return ret;
        }

        /// <summary>
        /// One entry per check, found again by CheckID, so a changed value replaces the old
        /// amounts.
        /// </summary>
        void PostEntry(DataCon dcon)
        {
            JournalEntry entry = new JournalEntry();
            entry.DBContext = dcon;
            // The lookup is given dcon along with the connection string. When no row is found, the
            // entry stays new and gets this check's ID just below.
            object id = DbTools.ExecuteScaller("Select EntryID from TxnEntries Where CheckID=" + CheckID, null, DataCon.ConnectionString, dcon);
            if (!AConv.IsDBNull(id) && AConv.ToInt(id) > 0) entry.Load(AConv.ToInt(id));
            entry.CheckID = CheckID;
            entry.EntryDate = PrintDate;
            entry.Memo = Memo;
            // The check type is converted by its numeric value. A number with no GADocumentType
            // member falls back to OtherCheck.
            GADocumentType docType = (GADocumentType)(int)Type;
            if (!Enum.IsDefined(typeof(GADocumentType), docType)) docType = GADocumentType.OtherCheck;
            // The first existing credit line and debit line are reused, so saving again updates
            // them in place. A check of 250 from account 10 to account 42 gets a credit of 250 on
            // 10 and a debit of 250 on 42. Saving it at 300 sets both lines to 300 rather than
            // adding two more. New lines start at zero and are filled just below.
            Txn credit = entry.GetCreditTxns().Length > 0 ? entry.GetCreditTxns()[0] : entry.AddCreditTxn(FromAccount, 0, docType);
            Txn debit = entry.GetDebitTxns().Length > 0 ? entry.GetDebitTxns()[0] : entry.AddDebitTxn(ToAccount, 0, docType);
            // The accounts are reassigned as well, so changing FromAccount or ToAccount moves the
            // existing lines to the new accounts.
            credit.AccountID = FromAccount;
            credit.Credit = Value;
            debit.AccountID = ToAccount;
            debit.Debit = Value;
            credit.TxnDate = debit.TxnDate = PrintDate;
            entry.Save(dcon);
        }

        public virtual void MarkSync(DataCon dcon, bool Synced)
        {
            // Writes only the three sync columns in place rather than saving the whole check, then
            // calls MarkClean.
            SyncStatus = Synced ? SyncStatus.Synced : SyncStatus.NotSynced;
            SyncDate = DateTime.Now;
            // A null TxnID is sent as DBNull.
            IDataParameter[] parms = new IDataParameter[] {
                new SqlParameter("SyncStatus", (int)SyncStatus), new SqlParameter("SyncDate", SyncDate),
                new SqlParameter("TxnID", (object)TxnID ?? DBNull.Value), new SqlParameter("CheckID", CheckID) };
            DbTools.ExecuteNonQuery("Update Checks Set SyncStatus=@SyncStatus, SyncDate=@SyncDate, TxnID=@TxnID Where CheckID=@CheckID", DataCon.ConnectionString, parms, dcon);
            MarkClean();
        }

        /// <summary>
        /// Deletes the check with its expense lines, its bill payment rows and its journal entry.
        /// </summary>
        public virtual void Delete()
        {
            // A check that was never saved has no rows to delete.
            if (CheckID == 0) return;
            OnConnection(null, dcon =>
            {
                // All six deletes run in one ReadCommitted transaction opened on this connection.
                dcon.Open(IsolationLevel.ReadCommitted);
                // Order matters. Txns rows are found through TxnEntries, so they must go before
                // the entries. Rows that refer to the check go before the Checks row itself.
                foreach (string sql in new string[] {
                    "Delete from Txns Where EntryID In (Select EntryID from TxnEntries Where CheckID=@CheckID)",
                    "Delete from TxnEntries Where CheckID=@CheckID",
                    "Delete from CheckExpenses Where CheckID=@CheckID",
                    "Delete from CheckItems Where CheckID=@CheckID",
                    "Delete from VendorBillsPayments Where CheckID=@CheckID",
                    "Delete from Checks Where CheckID=@CheckID" })
                {
                    // The same command object is reused, so its parameter list is cleared and
                    // refilled for each statement.
                    dcon.Parameters.Clear();
                    dcon.Parameters.AddWithValue("CheckID", CheckID);
                    dcon.CommandText = sql;
                    dcon.ExecuteNonQuery();
                }
            });
            // Resetting the ID makes a second Delete return at once.
            CheckID = 0;
        }
    }

    /// <summary>
    /// An expense line of a check: the account charged, the amount and a memo.
    /// </summary>
    [Serializable]
    [DBTable("CheckExpenses", new string[] { "CheckExpenseID" }, "CheckExpenseID", "FillPricekey", true)]
    public class CheckExpense : TORVARABase
    {
        [DBField("CheckExpenseID", SqlDbType.Int, false, false)]
        public virtual int CheckExpenseID { get; protected set; }

        [DBField("CheckID", SqlDbType.Int, false, false)]
        public virtual int CheckID { get; set; }

        [DBField("AccountID", SqlDbType.Int, false, false)]
        public virtual int AccountID { get; set; }

        [DBField("Amount", SqlDbType.Decimal, false, false)]
        public virtual decimal Amount { get; set; }

        [DBField("ReferenceID", SqlDbType.Int, true, false)]
        public virtual int ReferenceID { get; set; }

        [DBField("Memo", SqlDbType.VarChar, true, false)]
        public virtual string Memo { get; set; }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }
    }

    /// <summary>
    /// An item line of a check.
    /// </summary>
    [Serializable]
    [DBTable("CheckItems", new string[] { "CheckItemID" }, "CheckItemID", "FillPricekey", true)]
    public class CheckItem : TORVARABase
    {
        [DBField("CheckItemID", SqlDbType.Int, false, false)]
        public virtual int CheckItemID { get; protected set; }

        [DBField("CheckID", SqlDbType.Int, false, false)]
        public virtual int CheckID { get; set; }

        [DBField("AccountID", SqlDbType.Int, false, false)]
        public virtual int AccountID { get; set; }

        [DBField("Amount", SqlDbType.Decimal, false, false)]
        public virtual decimal Amount { get; set; }

        [DBField("Memo", SqlDbType.VarChar, true, false)]
        public virtual string Memo { get; set; }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }
    }

    /// <summary>
    /// A list of expense lines, with helpers to add a line, spread a total over the lines and read
    /// the lines of one check.
    /// </summary>
    [Serializable]
    public class CheckExpenseCollection : List<CheckExpense>
    {
        public virtual CheckExpense Add(int AccountID, decimal Amount, int ReferenceID, string Memo)
        {
            // An added line has CheckID zero until Check.Save stamps it.
            CheckExpense item = new CheckExpense { AccountID = AccountID, Amount = Amount, ReferenceID = ReferenceID, Memo = Memo };
            Add(item);
            return item;
        }

        /// <summary>
        /// Gives each line its share of Total in proportion to its old amount, rounded to cents, the
        /// last line taking what rounding leaves: lines of 40 and 60 and a Total of 120 become 48
        /// and 72. With an old total of zero, every line but the last gets 0.
        /// </summary>
        public virtual void SpreadTotal(decimal Total)
        {
            // Uneven shares: three lines of 1 and a Total of 10 give 3.33 and 3.33, then 10 - 6.66
            // = 3.34 on the last line, so the lines sum exactly to Total.
            decimal oldTotal = 0, assigned = 0;
            // The old total is taken before any line changes, because the loop below overwrites
            // amounts in place.
            foreach (CheckExpense item in this) oldTotal += item.Amount;
            // On an empty collection the loop does nothing.
            for (int i = 0; i < Count; i++)
            {
                if (i == Count - 1) this[i].Amount = Total - assigned;
                else this[i].Amount = oldTotal != 0 ? Math.Round(this[i].Amount * Total / oldTotal, 2) : 0;
                assigned += this[i].Amount;
            }
        }

        /// <summary>
        /// Appends to whatever the collection already holds; Check.Expenses calls it once on a
        /// fresh collection.
        /// </summary>
        internal void Load(int CheckID)
        {
            using (IDataReader reader = DbTools.ExecuteReader("Select * from CheckExpenses Where CheckID=" + CheckID, null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    CheckExpense item = new CheckExpense();
                    item.Fill(reader);
                    Add(item);
                }
        }
    }

    /// <summary>
    /// The sync state of a check with the accounting program; the values are those of SyncStatus.
    /// </summary>
    public enum SyncResult
    {
        NotSync = 0,
        Synced = 1
    }
}
