/*
 * Holds a bill's expense lines (subtotal, discounts, taxes, net total and other charges), computes
 * the bill's net total from them, posts matching journal transactions and saves changed lines.
 * Constructing with a parent bill calls Load, which fills the list from cached defaults or stored
 * rows and ends in ProcessExpenses. ProcessExpenses makes sure subtotal and net-total lines exist,
 * then applies subtotal-based lines and then net-total-based lines to the shared netTotalVal
 * field. Save hands its connection to each line through innerDBHandler, which TxnEntry and
 * UpdateTxn also use. ParentBill must be set before any member that reads it.
 */
using System;
using System.Data.OleDb; using System.Collections; using System.Data; using Dramelio.Data; using System.Xml.Serialization;
using System.Collections.Generic; using Dramelio.Financial.Txns; using Dramelio.Common; using Dramelio.Data.Extensions;
using Dramelio.Common.Caching; using Dramelio.Catalog;
namespace Dramelio.Inventory
{
    [XmlRoot("BillsExpensess"), Serializable]
    public class BillExpenses : GList<BillExpense>
    {
        public const string SubTotalTitle = "Sub Total";
        /// <summary>
        /// Given to the net-total line as its Title in GetBaseItems.
        /// </summary>
        public const string NetTotalTitle = "Amount Due";
        /// <summary>
        /// ParentBill supplies BillID, BillItems and BillDate; innerDBHandler is assigned only in
        /// Save.
        /// </summary>
        Bill ParentBill; Dramelio.Data.DataCon innerDBHandler;
        #region Attributes


        /// <summary>
        /// _NetTotal is written only by ProcessExpenses; _SubTotal is overwritten on every Subtotal
        /// read.
        /// </summary>
        int _InvoiceID; decimal _NetTotal; decimal _SubTotal;
        /// <summary>
        /// Created on first read of TxnEntry and kept afterwards.
        /// </summary>
        JournalEntry _txnEntry;

        #endregion
        #region Constructors.

        /// <summary>
        /// XML serialization needs a public parameterless constructor; this one leaves ParentBill
        /// null.
        /// </summary>
        public BillExpenses()
            : base()
        {
        }

        public BillExpenses(Bill ParentBill)
            : base()
        {
            // Load reads BillID through ParentBill, so the assignment must come first.
            this.ParentBill = ParentBill; this.Load(this.BillID, 0);
        }
        #endregion

        #region Properties
        /// <summary>
        /// The surrounding spaces let the name be concatenated straight into SQL text.
        /// </summary>
        internal static string TableName { get { return " BillsExpenses "; } }
        public virtual bool IsDirty
        {
            // Null entries are skipped; Save returns at once when this is false.
            get { foreach (BillExpense ie in this) { if (ie != null && ie.dirty) { return true; } } return false; }
        }
        internal JournalEntry TxnEntry
        {
            get
            {
                if (_txnEntry == null)
                {
                    // DBContext takes innerDBHandler as it stands on first access, which is null
                    // if no Save has run yet.
                    _txnEntry = new JournalEntry(); _txnEntry.DBContext = this.innerDBHandler; _txnEntry.Load(this.ParentBill.BillID, 0, GADocumentType.Invoice);
                }
                return _txnEntry;
            }
        }


        public BillItems Items { get { return this.ParentBill.BillItems; } }

        public virtual int BillID
        {
            get { { return this.ParentBill.BillID; } }
        }

        /// <summary>
        /// Adds sales-tax lines and other tax lines together.
        /// </summary>
        public virtual decimal TaxesTotal
            { get { return this.GetTotalByType(LineItemType.SalesTaxItem) + this.GetTotalByType(LineItemType.TaxesItem); } }

        public virtual decimal SalesTaxesTotal
            { get { return this.GetTotalByType(LineItemType.SalesTaxItem); } }

        public virtual decimal DiscountTotal
            { get { return this.GetTotalByType(LineItemType.Discount); } }

        public virtual decimal Subtotal
        {
            // Always re-read from the bill items, so it follows item changes without
            // recalculation.
            get { _SubTotal = this.ParentBill.BillItems.Total; return _SubTotal; }
        }

        public virtual decimal NetTotal
        {
            // Every read runs a full recalculation, which can also add missing subtotal or
            // net-total lines to the list.
            get { this.ProcessExpenses(); return _NetTotal; }
        }
        #endregion
        #region Commands.
        public BillExpense GetItemByType(LineItemType itemType)
        {
            // Linear scan returning the first match or null; ItemType and the argument are
            // different enum types, so they are compared as ints.
            int idx = 0; for (idx = 0; idx <= (this.Count - 1); idx++)
            {
                if (this[idx] != null && (int)this[idx].ItemType == (int)itemType) { return this[idx]; }
            }
            return null;
        }

        private void CalcItemsFromSubTotal(BillExpense item)
        {
            // Only non-dynamic lines with an expense type and a subtotal base count; the dynamic
            // subtotal and net-total lines are skipped. If a line's processed Value is 10, a
            // discount takes netTotalVal from 100 to 90 and any other type takes it to 110.
            if ((item.ExpenseCalcType != CalculationType.Dynamically & item.BillExpenseTypeID != 0) & item.ExpenseCalcFrom == CalculationFromType.SubTotal)
            {
                item.ProcessExpense(this.Subtotal, 0);
                if (item.ItemType == BillExpenseItemType.Discount) { netTotalVal -= item.Value; } else { netTotalVal += item.Value; }
            }
        }

        private void CalcItemsFromNetTotal(BillExpense item)
        {
            // Runs after every subtotal-based line, so the base passed in already includes them,
            // plus any earlier net-total lines in list order. With subtotal 100 and a
            // subtotal-based tax of 10, these lines see 110.
            if ((item.ExpenseCalcType != CalculationType.Dynamically & item.BillExpenseTypeID != 0) & item.ExpenseCalcFrom == CalculationFromType.NetTotal)
            {
                item.ProcessExpense(this.Subtotal, netTotalVal);
                if (item.ItemType == BillExpenseItemType.Discount) { netTotalVal -= item.Value; } else { netTotalVal += item.Value; }
            }
        }

        BillExpense subTot;
        BillExpense nTot;
        /// <summary>
        /// Running total shared by GetBaseItems, the two Calc methods and ProcessExpenses.
        /// </summary>
        decimal netTotalVal;
        /// <summary>
        /// Returns true when the subtotal line had to be added. Each missing base line is cloned
        /// from the cached defaults; when the cache lacks it, CreateDefaults runs and the loop
        /// tries again until both lines are present.
        /// </summary>
        private bool GetBaseItems()
        {
            bool old = false;
            old = false;
            while (true)
            {
                subTot = this.GetItemByType(LineItemType.SubTotalItem);
                if (subTot == null)
                {
                    old = true;
                    foreach (BillExpense item in CacheStorage.GetItem<BillExpenses>(CacheItemStatusType.BillExpenses))
                    {
                        if (item.ItemType == BillExpenseItemType.SubTotal) { subTot = (BillExpense)item.Clone(); break; }
                    }
                    if (subTot == null) { this.CreateDefaults(); continue; }
                    this.Add(subTot);
                }
                // Marking the line dynamic keeps both Calc methods from adding it to the running
                // total.
                subTot.ExpenseCalcType = CalculationType.Dynamically; subTot.Value = this.ParentBill.BillItems.Total; subTot._jobBill = this.ParentBill; subTot.ItemType = BillExpenseItemType.SubTotal;
                nTot = this.GetItemByType(LineItemType.NetTotalItem);
                if (nTot == null)
                {
                    foreach (BillExpense item in CacheStorage.GetItem<BillExpenses>(CacheItemStatusType.BillExpenses))
                    {
                        if (item.ItemType == BillExpenseItemType.NetTotal) { nTot = (BillExpense)item.Clone(); break; }
                    }
                    if (nTot != null) { this.Add(nTot); }
                }
                if (nTot != null) { break; }
                this.CreateDefaults();
            }
            // netTotalVal still holds the subtotal here; ProcessExpenses writes the final figure
            // afterwards.
            nTot.ExpenseCalcType = CalculationType.Dynamically; nTot.Value = netTotalVal; nTot._jobBill = this.ParentBill; nTot.Title = NetTotalTitle;
            nTot.ItemType = BillExpenseItemType.NetTotal;
            nTot.ExpenseCalcType = CalculationType.Dynamically;
            return old;
        }

        public void ProcessExpenses()
        {
            // Order matters: reset to the subtotal, ensure the base lines, apply subtotal-based
            // lines, then net-total-based lines, then store the result.
            netTotalVal = Subtotal; bool old = false; old = this.GetBaseItems(); this.ForEach(this.CalcItemsFromSubTotal); this.ForEach(this.CalcItemsFromNetTotal); old = false; this._NetTotal = netTotalVal;
            int idx = 0;
            // Only the first net-total line receives the final value.
            for (idx = 0; idx <= (this.Count - 1); idx++)
            {
                if (this[idx].ItemType == BillExpenseItemType.NetTotal)
                { this[idx].Value = this._NetTotal; break; }
            }
        }

        /// <summary>
        /// Attached in Load to each line read from the database, so a value change recomputes all
        /// totals.
        /// </summary>
        void Ite_ValueChanged(BillExpense it)
        { this.ProcessExpenses(); }

        void BillIte_ValueChanged(BillItem it)
        { this.ProcessExpenses(); }

        /// <summary>
        /// Does nothing when no line of the given type exists.
        /// </summary>
        public void Charge(LineItemType Type)
        {
            BillExpense it = this.GetItemByType(Type);
            if (it != null) { it.AutoCalc = true; this.ProcessExpenses(); }
        }

        internal void Load(int BillID, int TableID)
        {
            this.Clear(); string strQuery = null;
            // A new bill (id 0) takes the cached default lines, a stored bill its stored lines. For a
            // new bill the block repeats until a line is present, creating the default types when none exist.
                do
                {
                    if (BillID == 0)
                    foreach (BillExpense item in CacheStorage.GetItem<BillExpenses>(CacheItemStatusType.BillExpenses))
                    { this.Add(item.Clone(this.ParentBill)); item.BillID = BillID; }
                    strQuery = "  Select  CE.BillExpenseTypeID ,CE.BillExpenseID , CE.BillID, CE.Value,CE.ExpenseCalcType,Ce.Factor ,ce.AutoCalc,Ce.TaxAgencyID  from   "
                    + TableName + "  CE     where BillID= " + BillID;
                    // Uses its own connection from DataCon.ConnectionString, not innerDBHandler;
                    // the reader is disposed by the using block. Each row's line gets the
                    // ValueChanged handler, which the cached clones do not.
                    using (IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader(strQuery, null, DataCon.ConnectionString))
                    { while (reader.Read()) { BillExpense item = new BillExpense(this.ParentBill); item.ValueChanged += new BillExpense.ValueChangedEventHandler(Ite_ValueChanged); item.FillFromCache(reader); this.Add(item); } }
                    if (this.Count == 0 && BillID == 0) { this.CreateDefaults(); continue; }
                    break;
                }
                while (true);
            // Totals are recomputed once all lines are present.
            this.ProcessExpenses();
        }


        /// <summary>
        /// The child transaction is found by BillItemID as its variant; if none exists, a zero
        /// debit child is added and then deleted. A BillItemID of 0 returns null and nothing is
        /// deleted.
        /// </summary>
        internal void DeleteItem(Txn ParentTxn, int BillItemID)
        {
            Txn txn = this.UpdateTxn(0, 0, 0, ParentTxn, BillItemID, GADocumentType.Invoice);
            if (txn != null) { txn.Delete(null); }
        }
        /// <summary>
        /// Reading the counts forces the journal entry and each transaction's children to load; the
        /// values are discarded.
        /// </summary>
        public void EnsureLoad()
        {
            int tot = 0; tot = this.TxnEntry.TxnList.Count;
            foreach (Txn txn in this.TxnEntry.TxnList)
            {
                tot = txn.Childrens.Count;
            }
        }

        /// <summary>
        /// Targets the bill's own journal entry.
        /// </summary>
        Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, int VariantID, GADocumentType type)
        {
            return this.UpdateTxn(accountID, creditAmount, debitAmount, this.TxnEntry, VariantID, type);
        }

        /// <summary>
        /// Returns null when both account and variant are 0. A positive VariantID looks up by
        /// variant, otherwise by account. A new transaction with no positive amount is created and
        /// deleted at once. On an existing one the given side replaces and the other is zeroed:
        /// credit 50 on a debit of 20 leaves Credit 50, Debit 0.
        /// </summary>
        Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, JournalEntry jEntry, int VariantID, GADocumentType type)
        {
            Txn txn;
            if (accountID == 0 & VariantID == 0) { return null; }

            txn = null;
            if (VariantID > 0)
            {
                txn = jEntry.TxnList.GetTxnByVariantID(VariantID);
            }
            else { txn = jEntry.GetTxn(accountID); }
            if (txn == null)
            {
                if (creditAmount > 0) { txn = jEntry.AddCreditTxn(accountID, creditAmount, type, VariantID); }
                else if (debitAmount > 0) { txn = jEntry.AddDebitTxn(accountID, debitAmount, type, VariantID); }
                else { txn = jEntry.AddDebitTxn(accountID, 0, type, VariantID); txn.Delete(this.innerDBHandler); }
                txn.TxnDate = this.ParentBill.BillDate;

                return txn;
            }
            if (creditAmount > 0) { txn.Credit = creditAmount; txn.Debit = 0; }
            else if (debitAmount > 0) { txn.Debit = debitAmount; txn.Credit = 0; }
            else { txn.Debit = 0; txn.Credit = 0; }
            txn.VariantID = VariantID;
            txn.TxnDate = this.ParentBill.BillDate;
            return txn;
        }

        /// <summary>
        /// Unlike the journal-entry overload, an existing child keeps its opposite side (credit 50
        /// leaves its debit as it was), DocumentType is updated, and a new zero-amount child is
        /// kept rather than deleted.
        /// </summary>
        Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, Txn jEntry, int VariantID, GADocumentType type)
        {
            Txn txn;
            if (accountID == 0 & VariantID == 0) { return null; }

            txn = null;
            if (VariantID > 0)
            {
                txn = jEntry.Childrens.GetTxnByVariantID(VariantID);
            }
            else { txn = jEntry.Childrens.GetTxn(accountID); }
            if (txn == null)
            {
                if (creditAmount > 0) { txn = jEntry.AddCreditTxn(accountID, creditAmount, type, VariantID); }
                else if (debitAmount > 0) { txn = jEntry.AddDebitTxn(accountID, debitAmount, type, VariantID); }
                else { txn = jEntry.AddDebitTxn(accountID, 0, type, VariantID); }
                txn.TxnDate = this.ParentBill.BillDate;
                return txn;
            }
            if (creditAmount > 0) { txn.Credit = creditAmount; }
            else if (debitAmount > 0) { txn.Debit = debitAmount; }
            else { txn.Debit = 0; txn.Credit = 0; }
            txn.DocumentType = type;
            txn.VariantID = VariantID;
            txn.TxnDate = this.ParentBill.BillDate;
            return txn;
        }


        internal void Save(DataCon dbHandler)
        {
            // Nothing is written unless at least one line is dirty.
            if (this.IsDirty == false) { return; }
            bool p = false;
            // p records that the caller owns the connection; only a connection created here is
            // committed and closed in finally.
            if (dbHandler == null) { dbHandler = new DataCon(DataCon.ConnectionString); } else { p = true; }

            try
            {
                this.innerDBHandler = dbHandler;
                this.ForEach(this.SaveItem);
            }
            catch (Exception)
            {
                // On failure the connection is rolled back and disposed even when the caller
                // supplied it, and the exception is rethrown.
                dbHandler.RollBack();
                dbHandler.Close();
                dbHandler.Dispose();
                throw;
            }
            finally
            {
                if (p == false)
                {
                    dbHandler.Commit();
                    dbHandler.Close();
                    dbHandler.Dispose();
                }
            }
        }
        void SaveItem(BillExpense item)
        {
            // Every line is stamped with the bill's current id first, so lines added before the
            // bill had an id save under it.
            item.BillID = this.ParentBill.BillID;
            if (item.dirty)
            {
                item.Save(this.innerDBHandler);
            }
        }

        public void ChangeDiscount(string Value, bool Precentage)
        {
            // The authorization check runs before any line is touched.
            ParentBill.AuthorizationCheck(ActionType.ChangeDiscount, ParentBill.GetType(), 0);
            BillExpense item = null;
            for (int i = 0; i <= this.Count - 1; i++)
            {
                // Applies to every discount line, not just the first.
                if (this[i].ItemType == BillExpenseItemType.Discount)
                {
                    item = this[i];
                    // A percentage sets the factor and recalculates now; a fixed amount sets Value
                    // directly and does not call ProcessExpenses here.
                    if (Precentage)
                    {
                        item.ExpenseCalcType = CalculationType.Precentage;
                        item.Factor = Value.ToDecimal();
                        item.AutoCalc = true;
                        this.ProcessExpenses();
                    }
                    else
                    {
                        item.ExpenseCalcType = CalculationType.Fixed;
                        item.AutoCalc = false;
                        item.Value = Value.ToDecimal();
                    }
                }
            }
        }

        #region Helper Functions

        /// <summary>
        /// Skips subtotal and net-total lines, lines with no positive value, and lines with no
        /// commissions in either collection. The array grows by one per match and keeps list order.
        /// </summary>
        public BillExpense[] GetComissionExpenses()
        {
            BillExpense[] exals = new BillExpense[0];
            foreach (var item in this)
            {
                if (item.ItemType == BillExpenseItemType.SubTotal || item.ItemType == BillExpenseItemType.NetTotal ||
                                        item.Value <= 0 || (item.GlblCommissions.Count <= 0 && item.Comissions.Count <= 0)) continue;
                Array.Resize(ref exals, exals.Length + 1);
                exals[exals.Length - 1] = item;
            }
            return exals;
        }

        #endregion
        #endregion
    }
}
