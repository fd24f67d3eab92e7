/*
 * Models a vendor bill with its item lines, expense lines and check payments, and posts it as a
 * journal entry. Bill builds its child lists lazily; Fill drops them and reads the unpaid amount
 * from the database at once. Save without a connection reruns itself through OnConnection. It then
 * writes the bill row, items, expenses and payments, in that order, and rebuilds the bill's single
 * journal entry through Post and SetLine. Bills, BillItems and BillPayments read rows into lists.
 * BillExpenseTypes returns the first expense type of a kind.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;
using Dramelio.Financial.Txns;

namespace Dramelio.Inventory
{
    /// <summary>
    /// A vendor bill: the items received into a warehouse, its expense lines (subtotal, taxes,
    /// discounts, amount due) and the check payments applied to it. Saving posts the bill: the
    /// vendor is credited with the amount due, inventory and the expense accounts are debited.
    /// </summary>
    [Serializable]
    [XmlRoot("VendorBills")]
    [DBTable("VendorBills", new string[] { "BillID" }, "BillID", "FillPricekey", true)]
    public class Bill : TORVARABase, IQBTxnObject
    {
        // Callers append a Where clause to this text, and the trailing space keeps the two apart.
        public static string BaseSelSql = "Select * from VendorBills ";

        BillItems _billItems;
        BillExpenses _expenses;
        BillPayments _payments;
        Vendor _vendor;
        Warehouse _warehouse;
        // -1 means the unpaid amount has not been read yet. UnPaidAmount reads it on first use,
        // and Save without a connection sets it back to -1.
        decimal _unPaidAmount = -1;

        public Bill()
        {
            // A new bill is dated now with an empty memo, so VendorBills' non-null BillDate has a
            // value.
            BillDate = DateTime.Now;
            Memo = "";
        }

        public Bill(int BillID) : this()
        {
            // An ID of zero or less leaves a new, unsaved bill with no row read.
            if (BillID > 0) Load(BillID);
        }

        [DBField("BillID", SqlDbType.Int, false, false)]
        public virtual int BillID { get; protected set; }

        [DBField("VendorID", SqlDbType.Int, false, false)]
        public virtual int VendorID
        {
            get { return _vendorID; }
            // Changing the vendor drops the cached Vendor, so the next Vendor get loads the new
            // one; setting the same ID keeps the cache.
            set { if (_vendorID != value) _vendor = null; _vendorID = value; }
        }
        int _vendorID;

        [DBField("WareHouseID", SqlDbType.Int, true, false)]
        public virtual int WareHouseID { get; set; }

        [DBField("BillDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime BillDate { get; set; }

        [DBField("DueDate", SqlDbType.DateTime, true, false)]
        public virtual DateTime DueDate { get; set; }

        [DBField("TermsID", SqlDbType.Int, true, false)]
        public virtual int TermsID { get; set; }

        [DBField("Memo", SqlDbType.VarChar, true, false)]
        public virtual string Memo { get; set; }

        [DBField("PaymentStatus", SqlDbType.Int, false, false)]
        public virtual BillPaymentStatus PaymentStatus { get; protected set; }

        [DBField("TxnID", SqlDbType.VarChar, true, false)]
        public virtual string TxnID { get; set; }

        [DBField("SyncStatus", SqlDbType.Int, false, false)]
        public virtual SyncStatus SyncStatus { get; set; }

        [DBField("SyncDate", SqlDbType.DateTime, true, false)]
        public virtual DateTime SyncDate { get; set; }

        [DBField("CreateBy", SqlDbType.Int, false, false)]
        public virtual int CreateBy { get; protected set; }

        public virtual BillItems BillItems { get { return _billItems ?? (_billItems = new BillItems(this)); } }

        public virtual BillExpenses Expenses { get { return _expenses ?? (_expenses = new BillExpenses(this)); } }

        // Payments are read once, for the BillID and DBContext at the first get. A new bill
        // (BillID 0) gets an empty list, which Save later stamps with the bill's ID.
        public virtual BillPayments Payments { get { return _payments ?? (_payments = new BillPayments(BillID, DBContext)); } }

        // The cached vendor lives until VendorID changes; VendorName skips this lookup when
        // VendorID is 0.
        public virtual Vendor Vendor { get { return _vendor ?? (_vendor = new Vendor(VendorID)); } }

        public virtual string VendorName { get { return VendorID == 0 ? "" : Vendor.Name; } }

        // Unlike Vendor, the cached warehouse is compared with WareHouseID on every get, so a
        // changed ID reloads it.
        public virtual Warehouse Warehouse { get { return _warehouse != null && _warehouse.WareHouseID == WareHouseID ? _warehouse : (_warehouse = new Warehouse(WareHouseID)); } }

        public virtual decimal NetTotal { get { return Expenses.NetTotal; } }

        // Adds the Value of every discount line; 0 when the bill has none.
        public virtual decimal Discount { get { return DiscountLines.Sum(e => e.Value); } }

        /// <summary>
        /// The account of the first discount line (an expense type's ID is its account's ID).
        /// </summary>
        public virtual int DiscountAccountID { get { BillExpense d = DiscountLines.FirstOrDefault(); return d == null ? 0 : d.BillExpenseTypeID; } }

        // Filtered from Expenses on each use, so discount lines added after loading are counted.
        IEnumerable<BillExpense> DiscountLines { get { return Expenses.Where(e => e.ItemType == BillExpenseItemType.Discount); } }

        /// <summary>
        /// The amount due less the stored payments, read once and kept, so payments added while
        /// spreading one check over several bills do not change it.
        /// </summary>
        public virtual decimal UnPaidAmount
        {
            // Example: a bill due 500 with 200 paid reads 300 on first get. Adding a 300 payment
            // to Payments leaves it at 300 until Fill, or a save without dcon, resets it.
            get { return _unPaidAmount == -1 ? (_unPaidAmount = ReadUnPaidAmount()) : _unPaidAmount; }
        }

        /// <summary>
        /// The stored amount due (the bill's net total line) less the stored payments.
        /// </summary>
        decimal ReadUnPaidAmount()
        {
            // Each sum is wrapped in IsNull(...,0), so a bill with no net total line or no
            // payments counts 0 for that part. The query is given no dcon.
            return AConv.ToDecimal(DbTools.ExecuteScaller("Select IsNull((Select Sum(Value) from BillsExpenses Where BillID=@BillID and ItemType=" + (int)BillExpenseItemType.NetTotal
                + "),0) - IsNull((Select Sum(AppliedAmount) from VendorBillsPayments Where BillID=@BillID),0)",
                new IDataParameter[] { new SqlParameter("BillID", BillID) }, DataCon.ConnectionString));
        }

        public virtual bool Load(int BillID)
        {
            // LoadRow fills through this class's Fill, so child lists are dropped and the unpaid
            // amount is read.
            return LoadRow(Fill, null, BaseSelSql + " Where BillID=@BillID", new SqlParameter("BillID", BillID));
        }

        // The new modifier hides the base Fill; a call made through a base-typed reference skips
        // these resets.
        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            // Child lists of an earlier row are dropped, so the next get reads those of this row.
            _billItems = null;
            _expenses = null;
            _payments = null;
            // Read now, before a payment run writes payment rows in its own transaction.
            _unPaidAmount = ReadUnPaidAmount();
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// Saves the bill, its items, expense lines and payments, and posts it, in one transaction.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (dcon == null)
            {
                // OnConnection supplies a connection and calls back into Save with it. The cached
                // unpaid amount is then cleared, so the next get reads the saved payments.
                int saved = OnConnection(null, Save);
                _unPaidAmount = -1;
                return saved;
            }
            try
            {
                // DBContext is set while saving, so children built lazily here (Payments) read
                // through dcon. The finally block clears it even when a step throws.
                DBContext = dcon;
                // The creator is set only once, and only when an employee is logged in; otherwise
                // it stays 0.
                if (CreateBy == 0 && Common.Services.IsEmployeeLoggedIn()) CreateBy = Common.Services.CurrentUser.ID;
                int inventoryAccountID = Accountant.accInventoryAssets.AccountID;
                decimal net = NetTotal;
                decimal paid = Payments.Sum(p => p.AppliedAmount);
                // Example: with a net total of 1000, payments of 0 give Unpaid, 400 gives
                // Partialy, and 1000 or more gives Paid. The sum covers loaded and newly added
                // payments alike.
                PaymentStatus = paid <= 0 ? BillPaymentStatus.Unpaid : paid >= net ? BillPaymentStatus.Paid : BillPaymentStatus.Partialy;
                // The bill row is written first, so a new bill has its BillID before items and
                // payments are stamped with it.
                int ret = base.Save(dcon);
                BillItems.Save(dcon);
                Expenses.Save(dcon);
                Payments.Save(BillID, dcon);
                // Post keys each expense line by its BillExpenseID, so it runs after the expense
                // lines are saved.
                Post(dcon, inventoryAccountID);
                return ret;
            }
            finally
            {
                DBContext = null;
            }
        }

        /// <summary>
        /// One entry per bill (found again by VendorBillID): credit the vendor with the amount due,
        /// debit inventory with the subtotal, and each expense account with its line (a discount
        /// the other way).
        /// </summary>
        void Post(DataCon dcon, int inventoryAccountID)
        {
            JournalEntry entry = new JournalEntry();
            entry.DBContext = dcon;
            // An earlier entry of this bill is found by VendorBillID and reloaded, so saving again
            // rewrites that entry instead of adding another.
            object id = DbTools.ExecuteScaller("Select EntryID from TxnEntries Where VendorBillID=" + BillID, null, DataCon.ConnectionString, dcon);
            if (AConv.ToInt(id) > 0) entry.Load(AConv.ToInt(id));
            entry.VendorBillID = BillID;
            entry.EntryDate = BillDate;
            entry.Memo = Memo;
            entry.ClearValues();
            // The vendor is credited with NetTotal, the amount due. The negative variant keys -1
            // and -2 keep the vendor and inventory lines apart from expense lines, which are keyed
            // by BillExpenseID.
            SetLine(entry, VendorID, NetTotal, 0, -1);
            // Inventory is debited with the sum of the item line amounts; items totalling 900
            // debit 900.
            SetLine(entry, inventoryAccountID, 0, BillItems.Total, -2);
            foreach (BillExpense e in Expenses)
            {
                // SubTotal and NetTotal lines are not posted as expense lines, since NetTotal is
                // already the vendor credit. A line with type ID 0 has no account to post to.
                if (e.ItemType == BillExpenseItemType.SubTotal || e.ItemType == BillExpenseItemType.NetTotal || e.BillExpenseTypeID == 0) continue;
                // Example: items 900, tax 30, discount 50, net 880. Debits are inventory 900 plus
                // tax 30 = 930, and credits are vendor 880 plus discount 50 = 930.
                if (e.ItemType == BillExpenseItemType.Discount) SetLine(entry, e.BillExpenseTypeID, e.Value, 0, e.BillExpenseID);
                else SetLine(entry, e.BillExpenseTypeID, 0, e.Value, e.BillExpenseID);
            }
            entry.Save(dcon);
        }

        static void SetLine(JournalEntry entry, int accountID, decimal credit, decimal debit, int variantID)
        {
            // Reuses the entry's line with this variant ID, or adds a zero line. Either way the
            // account, credit and debit are then overwritten to follow the bill's current values.
            Txn t = entry.TxnList.GetTxnByVariantID(variantID) ?? entry.AddDebitTxn(accountID, 0, GADocumentType.VendorBill, variantID);
            t.AccountID = accountID;
            t.Credit = credit;
            t.Debit = debit;
        }

        public virtual void MarkSync(DataCon dcon, bool Synced)
        {
            SyncStatus = Synced ? SyncStatus.Synced : SyncStatus.NotSynced;
            SyncDate = DateTime.Now;
            IDataParameter[] parms = new IDataParameter[] {
                new SqlParameter("SyncStatus", (int)SyncStatus), new SqlParameter("SyncDate", SyncDate),
                new SqlParameter("TxnID", (object)TxnID ?? DBNull.Value), new SqlParameter("BillID", BillID) };
            // Only the sync columns and TxnID are updated. MarkClean follows, so these in-memory
            // changes are not counted as unsaved.
            DbTools.ExecuteNonQuery("Update VendorBills Set SyncStatus=@SyncStatus, SyncDate=@SyncDate, TxnID=@TxnID Where BillID=@BillID", DataCon.ConnectionString, parms, dcon);
            MarkClean();
        }
    }

    /// <summary>
    /// The bills of a vendor, a warehouse, a check or a date range.
    /// </summary>
    [Serializable]
    [XmlRoot("VendorBills")]
    public class Bills : List<Bill>
    {
        public virtual void Load(string condition)
        {
            // Unlike TxnCollection.Load, this clears the list first. A null or blank condition
            // loads every bill, ordered by BillDate.
            Clear();
            condition = (condition ?? "").Trim();
            using (IDataReader reader = DbTools.ExecuteReader(Bill.BaseSelSql + (condition == "" ? "" : " Where " + condition) + " Order By BillDate", null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    Bill b = new Bill();
                    // Bill.Fill runs its own unpaid-amount query, so every row read costs one more
                    // query.
                    b.Fill(reader);
                    Add(b);
                }
        }

        public virtual void LoadUnsynced()
        {
            Load(" SyncStatus=" + (int)SyncStatus.NotSynced);
        }

        public static Bills GetBills(DateTime FromDate, DateTime ToDate)
        {
            Bills bills = new Bills();
            // FromDate's time of day is dropped by the date-only format. ToDate becomes 23:59:59
            // of its day, so the whole last day is included.
            bills.Load(" BillDate Between '" + FromDate.ToString("yyyy-MM-dd") + "' And '" + ToDate.Date.AddDays(1).AddSeconds(-1).ToString("yyyy-MM-dd HH:mm:ss") + "'");
            return bills;
        }

        public static Bills GetBillsByCheck(int CheckID)
        {
            Bills bills = new Bills();
            // A bill paid by the check in several payment rows is listed once, since In selects
            // bills, not payment rows.
            bills.Load(" BillID In (Select BillID from VendorBillsPayments Where CheckID=" + CheckID + ")");
            return bills;
        }
    }

    /// <summary>
    /// The received item lines of a bill (VendorBillItems).
    /// </summary>
    public class BillItems : List<BillItem>
    {
        readonly Bill ParentBill;

        public BillItems(Bill ParentBill)
        {
            this.ParentBill = ParentBill;
            // A new bill (BillID 0) starts with no lines.
            if (ParentBill.BillID > 0) Load(ParentBill.BillID);
        }

        public virtual decimal Total { get { return this.Sum(i => i.Amount); } }

        public void Load(int BillID)
        {
            Clear();
            // Reads through the bill's DBContext when one is set, as it is during Bill.Save.
            IDataReader reader = ParentBill.DBContext == null
                ? DbTools.ExecuteReader("Select * from VendorBillItems Where BillID=" + BillID, null, DataCon.ConnectionString)
                : DbTools.ExecuteReader("Select * from VendorBillItems Where BillID=" + BillID, null, DataCon.ConnectionString, ParentBill.DBContext);
            using (reader)
                while (reader.Read())
                {
                    BillItem item = new BillItem(ParentBill);
                    item.Fill(reader);
                    Add(item);
                }
        }

        /// <summary>
        /// Saves the changed lines under the bill; a line with no warehouse takes the bill's.
        /// </summary>
        public void Save(DataCon dcon)
        {
            foreach (BillItem item in this)
            {
                // Lines are stamped with the bill's ID on every save, which gives the lines of a
                // new bill the ID just assigned.
                item.BillID = ParentBill.BillID;
                if (item.WareHouseID == 0) item.WareHouseID = ParentBill.WareHouseID;
                item.Save(dcon);
            }
        }
    }

    /// <summary>
    /// A check payment applied to a bill (VendorBillsPayments).
    /// </summary>
    [Serializable]
    [DBTable("VendorBillsPayments", new string[] { "BillPaymentID" }, "BillPaymentID", "FillPricekey", true)]
    public class BillPayment : TORVARABase
    {
        [DBField("BillPaymentID", SqlDbType.Int, false, false)]
        public virtual int BillPaymentID { get; protected set; }

        [DBField("BillID", SqlDbType.Int, false, false)]
        public virtual int BillID { get; set; }

        [DBField("CheckID", SqlDbType.Int, false, false)]
        public virtual int CheckID { get; set; }

        [DBField("AppliedAmount", SqlDbType.Decimal, false, false)]
        public virtual decimal AppliedAmount { get; set; }

        [DBField("ExtraAmount", SqlDbType.Decimal, false, false)]
        public virtual decimal ExtraAmount { get; set; }

        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate { get; set; }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }
    }

    public class BillPayments : List<BillPayment>
    {
        public BillPayments(int BillID, DataCon dcon)
        {
            // BillID 0 (a bill not yet saved) gives an empty list without a query.
            if (BillID == 0) return;
            string sql = "Select * from VendorBillsPayments Where BillID=" + BillID + " Order By CreateDate";
            IDataReader reader = dcon == null ? DbTools.ExecuteReader(sql, null, DataCon.ConnectionString) : DbTools.ExecuteReader(sql, null, DataCon.ConnectionString, dcon);
            using (reader)
                while (reader.Read())
                {
                    BillPayment p = new BillPayment();
                    p.Fill(reader);
                    Add(p);
                }
        }

        public virtual BillPayment Add(decimal AppliedAmount, decimal ExtraAmount, int CheckID)
        {
            // The payment's BillID stays unset until the bill saves and Save stamps it.
            BillPayment p = new BillPayment { AppliedAmount = AppliedAmount, ExtraAmount = ExtraAmount, CheckID = CheckID, CreateDate = DateTime.Now };
            Add(p);
            return p;
        }

        public virtual BillPayment GetPaymentByCheckID(int CheckID)
        {
            // Returns the first payment made by the check, or null when there is none.
            return Find(p => p.CheckID == CheckID);
        }

        public virtual decimal GetTotalByCheckID(int CheckID)
        {
            // Adds up every payment row of the check; 0 when there are none.
            return this.Where(p => p.CheckID == CheckID).Sum(p => p.AppliedAmount);
        }

        internal void Save(int BillID, DataCon dcon)
        {
            foreach (BillPayment p in this)
            {
                p.BillID = BillID;
                p.Save(dcon);
            }
        }
    }

    /// <summary>
    /// The bill expense types of one kind.
    /// </summary>
    public static class BillExpenseTypes
    {
        /// <summary>
        /// The first expense type of the item type, or null when there is none.
        /// </summary>
        public static BillExpenseType GetExpense(BillExpenseItemType ItemType)
        {
            // Only the first row in SortOrder order is read. The using block disposes the reader
            // even when the method returns from inside it.
            using (IDataReader reader = DbTools.ExecuteReader("Select BillExpenseTypeID, TaxAgencyID, Factor, ExpenseCalcType, ExpenseCalcFrom, ItemType, Title, SortOrder, TableTypes from BillsExpenseTypes Where ItemType=" + (int)ItemType + " Order By SortOrder", null, DataCon.ConnectionString))
                if (reader.Read())
                {
                    BillExpenseType exp = new BillExpenseType();
                    exp.Fill(reader);
                    return exp;
                }
            return null;
        }
    }
}
