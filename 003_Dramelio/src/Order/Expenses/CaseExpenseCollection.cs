#pragma warning disable 1591
namespace Dramelio.Order.Expenses
{
    using System;
    using System.Collections.Generic;
    using System.Data;
    using System.Diagnostics.CodeAnalysis;
    using System.Linq;
    using System.Xml;
    using System.Xml.Serialization;

    using Dramelio.Catalog;
    using Dramelio.Common;
    using Dramelio.Common.Caching;
    using Dramelio.Data;
    using Dramelio.Exceptions;
    using Dramelio.Financial.Accounts;
    using Dramelio.Financial.Txns;
    using Dramelio.Interfaces;
    using Dramelio.Inventory;
    using Dramelio.Order.OrderItems;

    [Serializable]
    [XmlRoot("CasesExpensess")]
    public partial class CaseExpenseCollection : GList<IJobExpenseItem>
    {
        /// <summary>
        /// The constant value of the Sub Total on account Item
        /// </summary>
        public const string SubTotalTitle = "Sub Total";

        /// <summary>
        /// The constant value of the Net Total on account Item
        /// </summary>
        public const string NetTotalTitle = "Amount Due";

        /// <summary>
        /// The m_ inventory cost
        /// </summary>
        private decimal _InventoryCost = -1;

        /// <summary>
        /// The m_ service cost
        /// </summary>
        private decimal _ServiceCost = -1;

        /// <summary>
        /// The m_ total cost
        /// </summary>
        private decimal _TotalCost = -1;

        private bool ExcludeDisServiceCharge;
        private JobCase ParentCase;

        /// <summary>
        /// The inner DB handler
        /// </summary>
        private DataCon innerDBHandler;

        /// <summary>
        /// The _ active case items
        /// </summary>
        private List<CaseItem> _ActiveCaseItems;

        /// <summary>
        /// The invoice ID
        /// </summary>
        private int _InvoiceID;

        /// <summary>
        /// The net total after the last calculation
        /// </summary>
        private decimal _NetTotal;

        /// <summary>
        /// The sub total
        /// </summary>
        private decimal _SubTotal;

        /// <summary>
        /// The txn entry
        /// </summary>
        private JournalEntry _txnEntry;

        /// <summary>
        /// The net total item
        /// </summary>
        private CaseExpense nTot;

        /// <summary>
        /// The running net total value
        /// </summary>
        private decimal netTotalVal;

        /// <summary>
        /// The sub total item
        /// </summary>
        private CaseExpense subTot;

        /// <summary>
        /// Initializes a new instance of the <see cref="CaseExpenseCollection"/> class.
        /// </summary>
        public CaseExpenseCollection()
        {
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="CaseExpenseCollection"/> class.
        /// </summary>
        /// <param name="ParentJobCase">The parent job case.</param>
        public CaseExpenseCollection(JobCase ParentJobCase)
        {
            this.ParentCase = ParentJobCase;
            this.ParentCase.ItemValueChanged += this.JobCaseIte_ValueChanged;
        }

        /// <summary>
        /// Gets the total cost.
        /// </summary>
        /// <value>The total cost.</value>
        public decimal TotalCost
        {
            // A value of -1 means the cost has not been read yet. Save resets it to -1 so that the
            // next read picks up the current case items.
            get
            {
                if (this._TotalCost == -1)
                {
                    this._TotalCost = this.ParentCase.Items.TotalCost;
                }

                return this._TotalCost;
            }
        }

        /// <summary>
        /// Gets the Case ID
        /// </summary>
        /// <value>The case ID.</value>
        public int CaseID
        {
            get
            {
                return this.ParentCase.ID;
            }
        }

        /// <summary>
        /// Gets the inventory cost.
        /// </summary>
        /// <value>The inventory cost.</value>
        public decimal InventoryCost
        {
            get
            {
                if (this._InventoryCost == -1)
                {
                    this._InventoryCost = this.ParentCase.Items.InventoryCost;
                }

                return this._InventoryCost;
            }
        }

        /// <summary>
        /// Gets the services cost.
        /// </summary>
        /// <value>The services cost.</value>
        public decimal ServicesCost
        {
            get
            {
                if (this._ServiceCost == -1)
                {
                    this._ServiceCost = this.ParentCase.Items.ServicesCost;
                }

                return this._ServiceCost;
            }
        }

        /// <summary>
        /// Gets the client ID.
        /// </summary>
        /// <value>The client ID.</value>
        public int ClientID
        {
            get
            {
                return this.ParentCase.ClientID;
            }
        }

        /// <summary>
        /// Gets the taxes total.
        /// </summary>
        /// <value>The taxes total.</value>
        public decimal TaxesTotal
        {
            get
            {
                return this.GetTotalByType(LineItemType.SalesTaxItem) + this.GetTotalByType(LineItemType.TaxesItem);
            }
        }

        /// <summary>
        /// Gets the sales taxes total.
        /// </summary>
        /// <value>The sales taxes total.</value>
        public decimal SalesTaxesTotal
        {
            get
            {
                return this.GetTotalByType(LineItemType.SalesTaxItem);
            }
        }

        /// <summary>
        /// Gets the discount total.
        /// </summary>
        /// <value>The discount total.</value>
        public decimal DiscountTotal
        {
            get
            {
                return this.GetTotalByType(LineItemType.Discount);
            }
        }

        /// <summary>
        /// Gets the charges total.
        /// </summary>
        /// <value>The charges total.</value>
        public decimal ChargesTotal
        {
            get
            {
                return this.GetTotalByType(LineItemType.ServiceChargeItem) + this.GetTotalByType(LineItemType.Other);
            }
        }

        /// <summary>
        /// Gets the subtotal.
        /// </summary>
        /// <value>The subtotal.</value>
        public decimal Subtotal
        {
            get
            {
                // The subtotal is read again from the case items on every access and is never
                // cached.
                this._SubTotal = this.ParentCase.Items.SubTotal;

                return this._SubTotal;
            }
        }

        /// <summary>
        /// Gets the net total.
        /// </summary>
        /// <value>The net total.</value>
        public decimal NetTotal
        {
            get
            {
                // Every read of NetTotal runs the full calculation again and may add the sub total
                // and net total items to the collection.
                this.ProcessExpenses();
                return this._NetTotal;
            }
        }

        /// <summary>
        /// Gets the active items.
        /// </summary>
        /// <value>The active items.</value>
        public List<CaseItem> ActiveItems
        {
            get
            {
                if (this._ActiveCaseItems != null)
                {
                    return this._ActiveCaseItems;
                }

                this._ActiveCaseItems = new List<CaseItem>();
                // Voided, system and hidden items are left out. The list holds clones, so edits to
                // it do not reach the case items until the cache is cleared.
                foreach (var activeItem in from CaseItem cit in this.ParentCase.Items
                                           where cit.Status != ObjectStatus.Voided &&
                        cit.Status != ObjectStatus.SystemItem &&
                        cit.Status != ObjectStatus.HiddenToUser
                                           select cit)
                {
                    this._ActiveCaseItems.Add(activeItem.Clone());
                }

                return this._ActiveCaseItems;
            }
        }

        internal Dramelio.Order.OrderItems.CaseItemCollection Items
        {
            get
            {
                return this.ParentCase.Items;
            }
        }

        /// <summary>
        /// Gets a value indicating whether this instance is dirty.
        /// </summary>
        /// <value>
        /// 	<c>true</c> if this instance is dirty; otherwise, <c>false</c>.
        /// </value>
        public virtual bool IsDirty
        {
            get
            {
                return this.Cast<CaseExpense>().Any(c => c != null && c.dirty);
            }
        }

        internal static string TableName
        {
            get
            {
                // Reads and deletes use the current table unless archive tables are turned on in
                // the application settings.
                return !GAApplicationSettings.UseArchiveTables ? " CurrentCasesExpenses " : " CasesExpenses ";
            }
        }

        /// <summary>
        /// Gets the txn entry.
        /// </summary>
        /// <value>The txn entry.</value>
        internal JournalEntry TxnEntry
        {
            get
            {
                // The journal entry is loaded once for the case as an invoice and kept. Later
                // calls reuse it with whatever DB context it already has.
                if (this._txnEntry != null)
                {
                    return this._txnEntry;
                }

                this._txnEntry = new JournalEntry
                {
                    DBContext = this.innerDBHandler
                };
                this._txnEntry.Load(this.ParentCase.ID, 0, GADocumentType.Invoice);

                return this._txnEntry;
            }
        }

        /// <summary>
        /// Gets the item by type.
        /// </summary>
        /// <param name="itemType">Type of the item.</param>
        /// <returns></returns>
        public CaseExpense GetItemByType(LineItemType itemType)
        {
            for (int i = 0; i <= this.Count - 1; i++)
            {
                // The enum values are compared as integers because the item type and LineItemType
                // are different enums. Only the first match is returned, or null when there is
                // none.
                if (this[i] != null && (int)this[i].ItemType == (int)itemType)
                {
                    return (CaseExpense)this[i];
                }
            }

            return null;
        }

        /// <summary>
        /// Compute all the items the count off the sub total.
        /// </summary>
        /// <param name="item">The item to count.</param>
        private void CalcItemsFromSubTotal(IJobExpenseItem item)
        {
            // Discounts are skipped here because CalcDiscount handles them, so the discount branch
            // below is never reached from this method.
            if (item.ItemType == CaseExpenseItemType.Discount)
            {
                return;
            }

            // Dynamically calculated items, such as the sub total and net total items, and items
            // with a zero expense type ID are left out, so they are never added twice.
            if (item.ExpenseCalcType != CalculationType.Dynamically &&
        item.CaseExpenseTypeID != 0 &&
        item.ExpenseCalcFrom == CalculationFromType.SubTotal)
            {
                item.ProcessExpense(this.Subtotal, 0);
                if (item.ItemType == CaseExpenseItemType.Discount)
                {
                    this.netTotalVal -= item.Value;
                }
                else
                {
                    this.netTotalVal += item.Value;
                }
            }
        }

        /// <summary>
        /// Calculate the Item Discount, based on what the total was calculted  so far to this point
        /// </summary>
        private void CalcDiscount()
        {
            IJobExpenseItem Item = this.GetItemByType(LineItemType.Discount);
            if (Item != null)
            {
                // Calculate the discount of the item
                Item.ProcessExpense(this.Subtotal, Item.ExpenseCalcFrom != CalculationFromType.SubTotal ? this.netTotalVal : 0);
                this.netTotalVal -= Item.Value;
            }
        }

        /// <summary>
        /// Calculate all the Expense items - that are calcualted certian percetage from the discount
        /// </summary>
        /// <param name="item">The item to count.</param>
        private void CalcItemsFromNetTotal(IJobExpenseItem item)
        {
            // Discounts are skipped here for the same reason as in CalcItemsFromSubTotal. They are
            // applied by CalcDiscount before or after this pass.
            if (item.ItemType == CaseExpenseItemType.Discount)
            {
                return;
            }

            if (item.ExpenseCalcType != CalculationType.Dynamically &&
        item.CaseExpenseTypeID != 0 &&
        item.ExpenseCalcFrom == CalculationFromType.NetTotal)
            {
                item.ProcessExpense(this.Subtotal, this.netTotalVal);
                if (item.ItemType == CaseExpenseItemType.Discount)
                {
                    this.netTotalVal -= item.Value;
                }
                else
                {
                    this.netTotalVal += item.Value;
                }
            }
        }

        /// <summary>
        /// Gets the base items.
        /// </summary>
        /// <returns></returns>
        [SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes")]
        [SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes")]
        private bool GetBaseItems()
        {
            var retVal = false;

            // Subtoal
            this.subTot = this.GetItemByType(LineItemType.SubTotalItem);

            // AutoAdd Sub Total
            if (this.subTot == null)
            {
                // The return value is true only when the sub total item had to be added from the
                // cached defaults.
                retVal = true;

                foreach (var expense in from CaseExpense cExp in CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses)
                                         where cExp.ItemType == CaseExpenseItemType.SubTotal
                                         select cExp)
                {
                    this.subTot = (CaseExpense)expense.Clone();
                    break;
                }

                if (this.subTot == null)
                {
                    throw new TORVARAExecption(
                      "Sub Total Setting Is not set please set it from the preference page");
                }

                else
                {
                    this.Add(this.subTot);
                }
            }

            // The sub total item is marked as calculated dynamically so the calculation passes
            // skip it, and its value is reset from the case items on every run.
            this.subTot.ExpenseCalcType = CalculationType.Dynamically;
            this.subTot.Value = this.ParentCase.Items.SubTotal;

            this.subTot.ItemType = CaseExpenseItemType.SubTotal;

            // Net Total Can be set
            // from Preferences
            this.nTot = this.GetItemByType(LineItemType.NetTotalItem);

            // AutoAdd Net Total
            if (this.nTot == null)
            {
                foreach (var expense in from CaseExpense cExp in CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses)
                                         where cExp.ItemType == CaseExpenseItemType.NetTotal
                                         select cExp)
                {
                    this.nTot = (CaseExpense)expense.Clone();
                    break;
                }

                // The net total item is added before the null check below, so when no default is
                // cached a null entry may already be in the list before the exception is thrown.
                this.Add(this.nTot);
            }

            if (this.nTot == null)
            {
                throw new TORVARAExecption(
                  "Net Total Setting Is not set please set it from the preference page");
            }

            this.nTot.ExpenseCalcType = CalculationType.Dynamically;
            // The value set here is whatever the running total held when GetBaseItems was called.
            // ProcessExpenses overwrites it once the calculation is finished.
            this.nTot.Value = this.netTotalVal;
            this.nTot.Title = NetTotalTitle;
            this.nTot.ItemType = CaseExpenseItemType.NetTotal;
            this.nTot.ExpenseCalcType = CalculationType.Dynamically;

            return retVal;
        }

        /// <summary>
        /// Processes the expenses.
        /// </summary>
        public void ProcessExpenses()
        {
            // The running total starts from the item subtotal and is changed by each step below,
            // so the order of the steps decides what each percentage is based on.
            this.netTotalVal = this.Subtotal;

            // GetBaseItems must run before any calculation, because it makes sure the sub total
            // and net total items exist and throws when no default for either is cached.
            this.GetBaseItems();

            var Item = this.GetItemByType(LineItemType.Discount);

            // Calculate the Discount Item  First if it is calcualted from the sub totl
            if (Item != null && Item.ExpenseCalcFrom == CalculationFromType.SubTotal)
            {
                this.CalcDiscount();
            }

            // Calcualte the Items that are calculted from the sbutotal
            this.ForEach(this.CalcItemsFromSubTotal);

            // Calculate the ITem that are calcualted from the Net total of the discount
            this.ForEach(this.CalcItemsFromNetTotal);

            // Calcualte the Discount if it is calcualted from the Net total of discount only
            if (Item != null && Item.ExpenseCalcFrom == CalculationFromType.NetTotal)
            {
                this.CalcDiscount();
            }

            this._NetTotal = this.netTotalVal;

            // Assign the Net total value after calculations done to the main net ToTal Item
            for (int i = 0; i <= this.Count - 1; i++)
            {
                if (this[i].ItemType != CaseExpenseItemType.NetTotal)
                {
                    continue;
                }

                this[i].Value = this._NetTotal;
                break;
            }
        }

        /// <summary>
        /// Handles the ValueChanged event of the Ite control.
        /// </summary>
        /// <param name="it">The it.</param>
        private void Ite_ValueChanged(CaseExpense it)
        {
            this.ProcessExpenses();
        }

        /// <summary>
        /// Handles the ValueChanged event of the JobCaseIte control.
        /// </summary>
        /// <param name="it">The it.</param>
        private void JobCaseIte_ValueChanged(CaseItem it)
        {
            this.ProcessExpenses();
        }

        /// <summary>
        /// Discharges the specified type.
        /// </summary>
        /// <param name="Type">The type.</param>
        public void Discharge(LineItemType Type)
        {
            IJobExpenseItem Item = this.GetItemByType(Type);

            if (Item == null)
            {
                return;
            }

            // AutoCalc is turned off before the value is zeroed, so a later recalculation leaves
            // this item at zero.
            Item.AutoCalc = false;
            Item.Value = 0;
        }

        /// <summary>
        /// Determines whether the specified type is charge.
        /// </summary>
        /// <param name="type">The type.</param>
        /// <returns></returns>
        public virtual bool IsCharge(LineItemType type)
        {
            var Item = this.GetItemByType(type);
            // A type with no item counts as charged. Otherwise the item's AutoCalc flag decides.
            return Item != null ? Item.AutoCalc : true;
        }

        /// <summary>
        /// Charges the specified type.
        /// </summary>
        /// <param name="Type">The type.</param>
        public void Charge(LineItemType Type)
        {
            IJobExpenseItem Item = this.GetItemByType(Type);
            if (Item == null)
            {
                return;
            }

            Item.AutoCalc = true;
            this.ProcessExpenses();
        }

        /// <summary>
        /// Loads the Expenses from the cache.
        /// </summary>
        /// <param name="TableID">The table ID.</param>
        internal void LoadFromCache(int TableID)
        {
            CaseExpense CaseExpense;
            // ApplyTableType numbers the table types as TableType does.
            int tableType = TableID > 0 ? (int)new Dramelio.POS.Tables.Table(TableID).TableType : (int)ApplyTableType.All;
            foreach (var cachedExpense in CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses))
            {
                CaseExpense = (CaseExpense)cachedExpense;
                // An expense marked for all tables, or for the given table's type, is always added.
                // Any other expense is added only when its table list contains the given table.
                if (CaseExpense.BaseTableType == ApplyTableType.All || (int)CaseExpense.BaseTableType == tableType)
                {
                    this.Add(CaseExpense.Clone(this.ParentCase));
                    // The case ID is set on the cached template, not on the clone that was added.
                    CaseExpense.CaseID = this.CaseID;
                }
                else
                {
                    // Don't add an expense that does not apply to the given table
                    if (CaseExpense.Tables.All(tb => tb.TableID != TableID))
                    {
                        continue;
                    }

                    this.Add(CaseExpense.Clone(this.ParentCase));
                    CaseExpense.CaseID = this.CaseID;
                }
            }
        }

        /// <summary>
        /// Loads from XML.
        /// </summary>
        /// <param name="nd">The nd.</param>
        [SuppressMessage("Microsoft.Design", "CA1031:DoNotCatchGeneralExceptionTypes")]
        internal void LoadFromXml(XmlNode nd)
        {
            foreach (XmlNode chNode in nd.ChildNodes)
            {
                var CaseExpense = new CaseExpense(this.ParentCase);
                CaseExpense.Fill(chNode, nd.ChildNodes);
                CaseExpense.ValueChanged += this.Ite_ValueChanged;
                this.Add(CaseExpense);
            }

            // When the XML gives no expenses, the cached defaults for the case's table are used
            // instead.
            if (this.Count == 0)
            {
                this.LoadFromCache(this.ParentCase.TableID);
            }

            this.ProcessExpenses();
        }

        /// <summary>
        /// Loads the Expenses
        /// </summary>
        /// <param name="caseID">The case ID.</param>
        internal void Load(int caseID, int tableID)
        {
            bool innerOwned = true;

            // Here innerOwned is false when this method opened the connection, and only then is
            // the connection closed in the finally block.
            if (this.CurrentConnection == null)
            {
                innerOwned = false;
                this.CurrentConnection = new DataCon(Services.ConnectionString);
            }

            try
            {
                this.Clear();

                // A case ID of 0 means the case has not been saved yet, so the cached defaults for
                // the table are loaded and the database is not read.
                if (caseID == 0)
                {
                    this.LoadFromCache(tableID);
                }
                else
                {
                    var cmd = string.Concat(
                      "  Select  CE.CaseExpenseTypeID ,CE.CaseExpenseID , CE.caseID,CE.InvoiceID,CE.Value,CE.ExpenseCalcType,Ce.Factor ,ce.AutoCalc,Ce.TaxAgencyID  from   ",
                      TableName,
                      "  CE     where caseID= ",
                      caseID);

                    this.CurrentConnection.CommandText = cmd;
                    using (IDataReader dbReader = this.CurrentConnection.ExecuteReader())
                    {
                        while (dbReader.Read())
                        {
                            CaseExpense curItem = new CaseExpense(this.ParentCase);

                            curItem.ValueChanged += this.Ite_ValueChanged;

                            curItem.FillFromCache(dbReader);

                            this.Add(curItem);
                        }
                    }

                    // A stored case with no expense rows falls back to the cached defaults.
                    if (this.Count == 0)
                    {
                        this.LoadFromCache(tableID);
                    }
                }

                this.ProcessExpenses();
            }
            finally
            {
                if (!innerOwned)
                {
                    this.CurrentConnection.Close();
                }
            }
        }

        /// <summary>
        /// Deletes the item.
        /// </summary>
        /// <param name="ParentTxn">The parent txn.</param>
        /// <param name="CaseItemID">The case item ID.</param>
        internal void DeleteItem(Txn ParentTxn, int CaseItemID)
        {
            // Zero amounts with the parent transaction zero out the child line for this case item
            // before it is deleted.
            Txn Transaction = this.UpdateTxn(0, 0, 0, ParentTxn, CaseItemID, GADocumentType.Invoice);
            if (Transaction != null)
            {
                Transaction.Delete(null);
            }
        }

        /// <summary>
        /// Ensures the load.
        /// </summary>
        public void EnsureLoad()
        {
            // The counts are read only to force the transaction list and each child list to load.
            // The strings are thrown away.
            this.TxnEntry.TxnList.Count.ToString();
            foreach (Txn Transaction in this.TxnEntry.TxnList)
            {
                Transaction.Childrens.Count.ToString();
            }
        }

        /// <summary>
        /// Updates the SOurce account with changes to the expense.
        /// </summary>
        /// <param name="accountID">The account ID.</param>
        /// <param name="creditAmount">The credit amount.</param>
        /// <param name="debitAmount">The debit amount.</param>
        /// <param name="VariantID">The Variant ID.</param>
        /// <param name="type">The type.</param>
        /// <returns>
        /// The Source Txn
        /// </returns>
        private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, int VariantID, GADocumentType type)
        {
            return this.UpdateTxn(
              accountID,
              creditAmount,
              debitAmount,
              this.TxnEntry,
              VariantID,
              type);
        }

        /// <summary>
        /// Updates the Source account in a given txn entry
        /// </summary>
        /// <param name="accountID">The account ID.</param>
        /// <param name="creditAmount">The credit amount.</param>
        /// <param name="debitAmount">The debit amount.</param>
        /// <param name="jEntry">The j entry.</param>
        /// <param name="VariantID">The Variant ID.</param>
        /// <param name="type">The type.</param>
        /// <returns>
        /// The source Txn
        /// </returns>
        private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, JournalEntry jEntry, int VariantID, GADocumentType type)
        {
            // With neither an account nor a variant there is nothing to look up, so null is
            // returned and the callers that use the result must allow for it.
            if (accountID == 0 & VariantID == 0)
            {
                return null;
            }

            // A positive variant ID takes priority over the account ID when looking for an
            // existing line.
            var Transaction = VariantID > 0 ? jEntry.TxnList.GetTxnByVariantID(VariantID) : jEntry.GetTxn(accountID);

            // No previous items of this account - Create a new one
            if (Transaction == null)
            {
                if (creditAmount > 0)
                {
                    Transaction = jEntry.AddCreditTxn(accountID, creditAmount, type, VariantID);
                }
                else if (debitAmount > 0)
                {
                    Transaction = jEntry.AddDebitTxn(accountID, debitAmount, type, VariantID);
                }
                else
                {
                    // With no amount, a zero debit line is created and then deleted at once
                    // through the handler, so it is not kept as a live line.
                    Transaction = jEntry.AddDebitTxn(accountID, 0, type, VariantID);
                    Transaction.Delete(this.innerDBHandler);
                }

                Transaction.TxnDate = this.ParentCase.OpenDate;
                return Transaction;
            }

            // An existing line is either credited or debited but not both. The other side is reset
            // to zero.
            if (creditAmount > 0)
            {
                Transaction.Credit = creditAmount;
                Transaction.Debit = 0;
            }
            else
            {
                if (debitAmount > 0)
                {
                    Transaction.Debit = debitAmount;
                    Transaction.Credit = 0;
                }
                else
                {
                    Transaction.Debit = 0;
                    Transaction.Credit = 0;
                }
            }

            Transaction.VariantID = VariantID;
            Transaction.TxnDate = this.ParentCase.OpenDate;
            return Transaction;
        }

        /// <summary>
        /// Updates the Txn.
        /// </summary>
        /// <param name="accountID">The account ID.</param>
        /// <param name="creditAmount">The credit amount.</param>
        /// <param name="debitAmount">The debit amount.</param>
        /// <param name="jEntry">The j entry.</param>
        /// <param name="VariantID">The Variant ID.</param>
        /// <param name="type">The type.</param>
        /// <returns></returns>
        private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, Txn jEntry, int VariantID, GADocumentType type)
        {
            if (accountID == 0 & VariantID == 0)
            {
                return null;
            }

            // Child lookups search only the children of the given parent transaction.
            var Transaction = VariantID > 0 ? jEntry.Childrens.GetTxnByVariantID(VariantID) : jEntry.Childrens.GetTxn(accountID);

            if (Transaction == null)
            {
                if (creditAmount > 0)
                {
                    Transaction = jEntry.AddCreditTxn(accountID, creditAmount, type, VariantID);
                }
                else if (debitAmount > 0)
                {
                    Transaction = jEntry.AddDebitTxn(accountID, debitAmount, type, VariantID);
                }
                else
                {
                    Transaction = jEntry.AddDebitTxn(accountID, 0, type, VariantID);
                }

                Transaction.TxnDate = this.ParentCase.OpenDate;
                return Transaction;
            }

            // Unlike the journal-entry overload, this branch sets only one side and leaves the
            // opposite side as it was.
            if (creditAmount > 0)
            {
                Transaction.Credit = creditAmount;
            }
            else
            {
                if (debitAmount > 0)
                {
                    Transaction.Debit = debitAmount;
                }
                else
                {
                    Transaction.Debit = 0;
                    Transaction.Credit = 0;
                }
            }

            Transaction.DocumentType = type;
            Transaction.VariantID = VariantID;
            Transaction.TxnDate = this.ParentCase.OpenDate;
            return Transaction;
        }

        /// <summary>
        /// Archives the specified database handler.
        /// </summary>
        /// <param name="dbhandler">The database handler.</param>
        /// <exception cref="System.Exception">
        /// </exception>
        [SuppressMessage(
          "Microsoft.Design",
          "CA1031:DoNotCatchGeneralExceptionTypes",
          Justification = "Must with external databases")]
        [SuppressMessage(
          "Microsoft.Reliability",
          "CA2000:Dispose objects before losing scope",
          MessageId = "dbhandler",
          Justification = "Must be different on diffrent office environment")]
        internal void Archive(DataCon dbhandler)
        {
            // Nothing is written when no expense is dirty. A change only to the case items is not
            // posted until an expense changes as well.
            if (!this.IsDirty)
            {
                return;
            }

            // Here innerOwned is true when the caller supplied the handler. A handler created in
            // this method is committed and disposed in the finally block. A supplied handler is
            // left open for the caller to commit.
            bool innerOwned = false;

            // If no DB handler  is supplied
            if (dbhandler == null)
            {
                dbhandler = new DataCon(DataCon.ConnectionString);
            }
            else
            {
                innerOwned = true;
            }

            try
            {
                this.innerDBHandler = dbhandler;

                // The active item cache is dropped so that later reads rebuild it from the current
                // case items.
                this._ActiveCaseItems = null;

                this.TxnEntry.DBContext = dbhandler;

                // Values are cleared before every line is set again, so a line that no longer
                // applies does not keep an amount from an earlier archive.
                this.TxnEntry.ClearValues();

                // The client line is debited with the net total and keyed by the client ID as its
                // variant, so repeated archives find and update the same line instead of adding
                // another.
                this.UpdateTxn(
                  this.ClientID,
                  0,
                  this.ParentCase.Expenses.NetTotal,
                  this.ParentCase.ClientID,
                  GADocumentType.Invoice);

                // Process All Txns
                foreach (var expense in this.Cast<CaseExpense>().Where(
                  it => it.ItemType != CaseExpenseItemType.SubTotal &&
                  it.ItemType != CaseExpenseItemType.NetTotal))
                {
                    // Discount
                    if (expense.ItemType == CaseExpenseItemType.Discount)
                    {
                        this.UpdateTxn(
                          expense.CaseExpenseTypeID,
                          0,
                          expense.Value,
                          expense.CaseExpenseTypeID,
                          GADocumentType.Invoice);
                    }
                    else
                    {
                        this.UpdateTxn(
                          expense.CaseExpenseTypeID,
                          expense.Value,
                          0,
                          expense.CaseExpenseTypeID,
                          GADocumentType.Invoice);
                    }
                }

                ////  Income
                var childTxn = this.UpdateTxn(
                  Accountant.accIncome.AccountID,
                  this.Subtotal,
                  0,
                  AConv.ToInt(Accountant.accIncome.AccountID + "1"),
                  GADocumentType.Invoice);
                childTxn.DBContext = dbhandler;

                this.UpdateTxn(
                  Accountant.accCostOfGoods.AccountID,
                  0,
                  this.InventoryCost,
                  Accountant.accCostOfGoods.AccountID,
                  GADocumentType.Invoice);

                // The inventory asset credit gets a variant ID built by appending "2" to the
                // income account ID, so it is looked up separately from the income line, which
                // uses "1". Inventory item cost lines hang under this transaction.
                var cogTxn = this.UpdateTxn(
                  Accountant.accInventoryAssets.AccountID,
                  this.InventoryCost,
                  0,
                  AConv.ToInt(Accountant.accIncome.AccountID + "2"),
                  GADocumentType.Invoice);

                foreach (var ite in from CaseItem cit in this.Items
                                     where cit.Type == LineItemType.InventoryItem
                                     select cit)
                {
                    if (ite.Status != ObjectStatus.InActive &&
                      ite.Status != ObjectStatus.Voided)
                    {
                        this.UpdateTxn(
                          ite.LineLineItem.ID,
                          0,
                          ite.Amount,
                          childTxn,
                          ite.ID,
                          GADocumentType.Invoice);

                        // A cost line is posted only when both a unit cost and a cost account
                        // exist. For example, a unit cost of 12.50 and a quantity of 4 debit 50.00
                        // to the cost account.
                        if (ite.LineLineItem.UnitCost > 0 && ite.LineLineItem.CostAccountID > 0)
                        {
                            this.UpdateTxn(
                              ite.LineLineItem.CostAccountID,
                              0,
                              ite.LineLineItem.UnitCost * ite.Qty,
                              cogTxn,
                              ite.ID,
                              GADocumentType.Invoice);
                        }
                    }
                    else
                    {
                        // Inactive or voided inventory items still go through UpdateTxn with zero
                        // amounts, so an existing child line for that item is zeroed rather than
                        // left with its old amount.
                        this.UpdateTxn(ite.LineLineItem.CostAccountID, 0, 0, cogTxn, ite.ID, GADocumentType.Invoice);

                        this.UpdateTxn(ite.LineLineItem.ID, 0, 0, childTxn, ite.ID, GADocumentType.Invoice);
                    }
                }

                this.TxnEntry.CaseID = this.ParentCase.ID;

                // The journal entry is saved only after every transaction line above has been set,
                // so the client debit, expense lines, income, cost of goods and inventory lines
                // are written together in one save through the same handler.
                this.TxnEntry.Save(dbhandler);
            }
            catch (Exception)
            {
                // On failure the handler is rolled back and disposed even when the caller supplied
                // it, so a caller must not reuse its handler after this method throws.
                dbhandler.RollBack();
                dbhandler.Close();
                dbhandler.Dispose();
                throw;
            }
            finally
            {
                if (!innerOwned)
                {
                    dbhandler.Commit();
                    dbhandler.Close();
                    dbhandler.Dispose();
                }
            }
        }

        /// <summary>
        /// Save the expense items collection.
        /// </summary>
        /// <param name="dbHandler">An optional DB handler with which to save the item.</param>
        [SuppressMessage(
          "Microsoft.Design",
          "CA1031:DoNotCatchGeneralExceptionTypes",
          Justification = "Must with external databases")]
        [SuppressMessage(
          "Microsoft.Reliability",
          "CA2000:Dispose objects before losing scope",
          MessageId = "dbHandler",
          Justification = "Must be different on diffrent office environment")]
        internal void Save(DataCon dbHandler)
        {
            if (!this.IsDirty)
            {
                return;
            }

            bool innerOwned = false;

            // If no DB handler  is supplied
            if (dbHandler == null)
            {
                dbHandler = new DataCon(DataCon.ConnectionString);
            }
            else
            {
                innerOwned = true;
            }

            try
            {
                this.innerDBHandler = dbHandler;
                // The cached costs are reset before saving so that later reads reflect the items
                // as saved.
                this._ActiveCaseItems = null;
                this._TotalCost = -1;
                this._ServiceCost = -1;
                this._InventoryCost = -1;

                this.ForEach(this.SaveItem);
            }
            catch (Exception)
            {
                dbHandler.RollBack();
                dbHandler.Close();
                dbHandler.Dispose();
                throw;
            }
            finally
            {
                if (!innerOwned)
                {
                    dbHandler.Commit();
                    dbHandler.Close();
                    dbHandler.Dispose();
                }
            }
        }

        /// <summary>
        /// Saves the item.
        /// </summary>
        /// <param name="item">The item.</param>
        /// <exception cref="System.Exception">Trying to save case expenses without setting the parent case</exception>
        private void SaveItem(IJobExpenseItem item)
        {
            var itemObj = (TORVARABase)item;

            // When the case has an ID it is always copied to the item, which overrides whatever
            // case ID the item had.
            if (this.ParentCase.ID > 0)
            {
                // For retrospective update
                item.CaseID = this.ParentCase.ID;
            }

            // Neither the parent case nor the item has a case associated
            if (this.ParentCase.ID == 0 && item.CaseID == 0)
            {
                throw new Exception("Trying to save case expenses without setting the parent case");
            }

            // Only dirty items are written, and all of them share the handler set in Save.
            if (itemObj.dirty)
            {
                itemObj.Save(this.innerDBHandler);
            }
        }

        /// <summary>
        /// Gets the total by type.
        /// </summary>
        /// <param name="type">The type.</param>
        /// <returns></returns>
        public decimal GetTotalByType(LineItemType type)
        {
            decimal Total = 0;
            for (int i = 0; i <= this.Count - 1; i++)
            {
                if ((int)this[i].ItemType != (int)type)
                {
                    continue;
                }

                Total += this[i].Value;
            }

            return Total;
        }

        /// <summary>
        /// Changes the discount  to a fixed number
        /// </summary>
        /// <param name="Value">The value.</param>
        /// <param name="Precentage">if set to <c>true</c> [precentage].</param>
        public void ChangeDiscount(string Value, bool Precentage)
        {
            // Permission to change the discount is checked before any discount item is changed.
            this.ParentCase.AuthorizationCheck(ActionType.ChangeDiscount, this.ParentCase.GetType(), 0);

            for (int i = 0; i <= this.Count - 1; i++)
            {
                if (this[i].ItemType != CaseExpenseItemType.Discount)
                {
                    continue;
                }

                var DBase = (CaseExpense)this[i];

                // A percentage discount is recalculated straight away. A fixed discount sets its
                // value directly and turns AutoCalc off, so the net total is not recalculated
                // until the next ProcessExpenses call.
                if (Precentage)
                {
                    DBase.ExpenseCalcType = CalculationType.Precentage;
                    DBase.Factor = AConv.ToDecimal(Value);
                    DBase.AutoCalc = true;
                    this.ProcessExpenses();
                }
                else
                {
                    DBase.ExpenseCalcType = CalculationType.Fixed;
                    DBase.AutoCalc = false;
                    DBase.Value = AConv.ToDecimal(Value);
                }
            }
        }

        /// <summary>
        /// Gets the comission expenses.
        /// </summary>
        /// <returns></returns>
        public CaseExpense[] GetComissionExpenses()
        {
            var retVal = new CaseExpense[0];

            // Only expenses with a positive value and at least one global or own commission are
            // returned. The result is an empty array when none match.
            foreach (var expense in
              from CaseExpense cExp in this
              where cExp.Value > 0 && (cExp.GlblCommissions.Count > 0 || cExp.Comissions.Count > 0)
              select cExp)
            {
                // increase array size
                Array.Resize(ref retVal, retVal.Length + 1);

                // assign element to new slot
                retVal[retVal.Length - 1] = expense;
            }

            return retVal;
        }

        /// <summary>
        /// Clears the current expenses.
        /// </summary>
        /// <exception cref="System.Exception"></exception>
        [SuppressMessage(
          "Microsoft.Design",
          "CA1031:DoNotCatchGeneralExceptionTypes",
          Justification = "Must with external databases")]
        [SuppressMessage(
          "Microsoft.Reliability",
          "CA2000:Dispose objects before losing scope",
          MessageId = "innerDBHandler",
          Justification = "Must be different on diffrent office environment")]
        internal void ClearCurrentExpenses()
        {
            // A handler is created here when none is set. It is closed in the finally block but
            // stays assigned to innerDBHandler.
            if (this.innerDBHandler == null)
            {
                this.innerDBHandler = new DataCon();
            }

            try
            {
                // Rows are deleted only from the current expenses table, whatever the archive
                // setting is.
                this.innerDBHandler.CommandText = string.Concat(
                  "Delete From CurrentCasesExpenses where caseID=",
                  this.CaseID);
                this.innerDBHandler.ExecuteNonQuery();

                this.innerDBHandler.Commit();
                // The list is cleared only after the delete has been committed, so a failed delete
                // leaves the expenses in memory.
                this.Clear();
            }
            catch (Exception)
            {
                this.innerDBHandler.RollBack();
                throw;
            }
            finally
            {
                this.innerDBHandler.Close();
            }
        }
    }
}
