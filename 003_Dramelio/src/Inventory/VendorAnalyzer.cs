using System;
using System.Collections.Generic;
using System.Data;
using Dramelio.Data;

namespace Dramelio.Inventory
{
	public class VendorAnalyzer:Vendor
	{

		#region Enums
		private enum analItemType
		{
			LastBill = 0,
			LastBillPayment = 1,
			AllGuestCount = 2,
			HisOrderCount = 3,
			AllOrderCount = 4,
			HisOrderValue = 5,
			AllOrderValue =6
		}
		#endregion

		#region Constructors
		public VendorAnalyzer( int VendorID) : base(VendorID)
		{
		}
        public VendorAnalyzer()
        {

        }
		#endregion


		#region Private
		/// <summary>
		/// Runs one scalar query chosen by the item type and returns its single value or null.
		/// </summary>
		private object GetObjValue(analItemType vendorType )
		{
            object o = null;
			string statment = null;

			switch (vendorType)
			{
				// The results are ordered newest first, so the scalar call returns the most recent
				// OpenDate among cases the vendor created or is linked to.
				case analItemType.LastBill:
                    statment =
						"Select OpenDate from Cases " +
						"Inner Join CasesUsers CS on " +
                        "Cases.ID = Cs.CaseID " +
						"where CreatorID = " + VendorID +
						" or UserID=" + VendorID +
						" Order By OpenDate Desc";
					break;
				case analItemType.LastBillPayment:
                    statment = "select Sum(Cast(Value as int)) from CasesUdfs where Title='GuestCount' and UserID= " + VendorID;
					break;
				case analItemType.AllGuestCount:
                    statment = "select Sum(Cast(Value as int)) from CasesUdfs where Title='GuestCount'  ";
					break;

                case analItemType.HisOrderCount:
                    statment = "select Sum(qty) from caseItems   ";
                    // Only rows with a positive price and item status 0 are counted.
                    statment += " where price >0 and ItemStatus = " + (int)ItemStatus.Sold +  " and CreatorID = " + VendorID;
					break;

				case analItemType.AllOrderCount:
                    statment = "select Sum(qty) from caseItems where price >0 and ItemStatus =  " + (int)ItemStatus.Sold;
					break;

				case analItemType.HisOrderValue:
                    statment = "Select Sum(Price)  from CaseItems where CreatorID=" + VendorID;        
					break;

				case analItemType.AllOrderValue:
                    statment = "Select Sum(Price)  from CaseItems ";
					break;
            }

            o = Dramelio.Data.Tools.DbTools.ExecuteScaller(statment, null, Dramelio.Data.DataCon.ConnectionString);
            // Both a missing result and a database null come back as null. A SUM over no matching
            // rows yields a database null, so callers must treat null as "nothing recorded".
            return (o != null && !Dramelio.Data.AConv.IsDBNull(o)) ? o : null;
        }
		#endregion

        #region Bill Methods

        /// <summary>
        /// Get Bills
        /// </summary>
        /// <param name="FromDate"></param>
        /// <param name="toDate"></param>
        /// <returns></returns>
        public Bills GetBills(DateTime FromDate, DateTime toDate)
        {
            Bills Bills = new Bills();
            Bills.Load(" VendorID=" + VendorID);
            Bills.RemoveAll(b => b.BillDate < FromDate.Date || b.BillDate >= toDate.Date.AddDays(1));
            return Bills;
        }
        #endregion

		#region Check busness

        public Financial.Checks.CheckCollection GetBillPaymentChecks()
        {
            // -1 is passed together with the vendor ID to select this vendor's bill payment
            // checks.
            Financial.Checks.CheckCollection chks = Financial.Checks.CheckCollection.GetCheckByType(CheckType.BillPaymentCheck, -1, VendorID);
            return chks;
        }

        public Financial.Checks.CheckCollection GetPaymentChecks()
        {
            Financial.Checks.CheckCollection chks =
              Financial.Checks.CheckCollection.GetCheckByType(CheckType.Notset, -1, VendorID);
            return chks;
        }

        #endregion
	}


    #region VendorBillExpenses extension
    public static class VendorBillExpensesExtension
    {
        public const string SubTotalTitle = "Sub Total";
        public const string NetTotalTitle = "Amount Due";

        /// <summary>
        /// Gets the configured total by type.For example you could get the total of 
        /// all tax values.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="type"></param>
        /// <returns></returns>
        public static decimal GetTotalByType(this  ICollection<BillExpense> sender, Catalog.LineItemType type)
        {
            decimal TotalByType = 0M;
            List<BillExpense> exp =new List<BillExpense>(sender);

            for (int x = 0; x <= exp.Count - 1; x++)
                if ((int)exp[x].ItemType == (int)type)
                    TotalByType += exp[x].Value;
               
            return TotalByType;
        }

        /// <summary>
        /// Total of taxes
        /// </summary>
        /// <param name="sender"></param>
        /// <returns></returns>
        public static decimal TaxesTotal(this ICollection<BillExpense> sender)
        {
            // The total combines sales tax items and general tax items. For example, 8 plus 2
            // gives 10.
            decimal OTaxes = sender.GetTotalByType(Catalog.LineItemType.SalesTaxItem) + 
                sender.GetTotalByType(Catalog.LineItemType.TaxesItem);

            return OTaxes;
        }
        /// <summary>
        /// Calculates tax total for SalesTax Type charges/expenses configured in 
        /// this order
        /// </summary>
        /// <param name="sender"></param>
        /// <returns></returns>
        public static decimal SalesTaxesTotal(this ICollection<BillExpense> sender)
        {
            decimal OTaxes = sender.GetTotalByType(Catalog.LineItemType.SalesTaxItem);
            return OTaxes;
        }

        /// <summary>
        /// Gets the discount total
        /// </summary>
        /// <param name="sender"></param>
        /// <returns></returns>
        public static decimal DiscountTotal(this ICollection<BillExpense> sender)
        {
            decimal ODiscount = sender.GetTotalByType(Catalog.LineItemType.Discount);
            return ODiscount;
        }

        /// <summary>
        /// Subtotal as calculated by the system.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="parentVendorBill"></param>
        /// <returns></returns>
        public static decimal Subtotal(this ICollection<BillExpense> sender, Bill parentVendorBill)
        {
            // The value depends only on the bill's items; the expense collection itself is not
            // read.
            decimal subtotal = parentVendorBill.BillItems.Total;
            return subtotal;
        }


        /// <summary>
        /// Gets the net total amount due this order as calculated BY THE SYSTEM
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="parenVendorBill"></param>
        /// <returns></returns>
        public static decimal NetTotal(this ICollection<BillExpense> sender, Bill parenVendorBill)
        {
            decimal NetTotalVal = 0M;
            // The subtotal is taken from the bill's items, so the amount due includes them.
            sender.ProcessExpenses(parenVendorBill, sender.Subtotal(parenVendorBill), out NetTotalVal);
            return NetTotalVal;
        }

        /// <summary>
        /// Gets The total of the various charges that are set in the order
        /// i.e taxes,discounts etc
        /// </summary>
        /// <param name="sender"></param>
        /// <returns></returns>
        public static decimal ChargesTotal(this ICollection<BillExpense> sender)
        {
            // Service charges and items of type Other are added together. Discounts and taxes are
            // not included.
            decimal ECharges = sender.GetTotalByType(Catalog.LineItemType.ServiceChargeItem) +
                sender.GetTotalByType(Catalog.LineItemType.Other);

            return ECharges;
        }

        /// <summary>
        /// Returns true/false whether an item is 
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="type"></param>
        /// <returns></returns>
        public static bool IsCharge(this ICollection<BillExpense> sender, Catalog.LineItemType type)
        {
            // Returns false when no item of the type exists; otherwise returns that item's
            // AutoCalc flag.
            BillExpense ExpT = sender.GetItemByType(type);
            return ExpT != null ? ExpT.AutoCalc : false;
        }

        /// <summary>
        /// Gets the expense item corresponding to the specified Expense Type
        /// IE SubTotalType
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="itemType"></param>
        /// <returns></returns>
        public static BillExpense GetItemByType(this ICollection<BillExpense> sender, Catalog.LineItemType itemType)
        {
            // Returns the first non-null item of the type, or null when there is none.
            List<BillExpense> exp =new List<BillExpense>(sender);
            for (int x = 0; x <= (sender.Count - 1); x++)
                if (exp[x] != null && (int)exp[x].ItemType == (int)itemType)
                    return exp[x];

            return null;
        }


        /// <summary>
        /// Gets the bill expense for the subtotal and NEtTotal on the bill
        /// and inits and assigns them to the collection. Once this is in 
        /// place you can always count od these exists
        /// </summary>
        /// <param name="ParentVendorBill"></param>
        /// <returns></returns>
        static internal bool GetBaseItems(this System.Collections.Generic.ICollection<BillExpense> sender, Bill ParentVendorBill, decimal netTotalVal)
        {
            bool created = false;

            created = false;
            BillExpense subTotal;
            BillExpense netTotal;
            // Each pass looks up the subtotal and net total items. When the cached expense list
            // has no template for one of them, default expense types are saved and the lookup runs
            // again. The loop ends only once a net total item is in the collection.
            while (true)
            {
                subTotal = sender.GetItemByType(Catalog.LineItemType.SubTotalItem);
                if (subTotal == null)
                {
                    // The flag reports that a subtotal item had to be added. It is not set when
                    // only the net total was added.
                    created = true;
                    // Get from collection and clone
                    foreach (BillExpense exp in Dramelio.Common.Caching.CacheStorage.GetItem<List<BillExpense>>
                        (Dramelio.Common.Caching.CacheItemStatusType.BillExpenses))
                        if (exp.ItemType == BillExpenseItemType.SubTotal)
                        {
                            // The cached template is cloned so that setting values for this bill
                            // never changes the shared cached instance.
                            subTotal = (BillExpense)exp.Clone();
                            break;
                        }

                    if (subTotal == null)
                    {
                        CreateDefaults(sender);
                        continue;
                    }

                    sender.Add(subTotal);

                }

                // The subtotal is always reset from the bill's own line items, whatever value it
                // held before. For example, items of 40 and 60 give 100.
                subTotal.ExpenseCalcType = CalculationType.Dynamically;
                subTotal.Value = ParentVendorBill.BillItems.Total;
                subTotal._jobBill = ParentVendorBill;
                subTotal.ItemType = BillExpenseItemType.SubTotal;


                // NetTotal
                netTotal = sender.GetItemByType(Catalog.LineItemType.NetTotalItem);
                if (netTotal == null)
                {
                    // Get from collection and clone
                    foreach (BillExpense exp in Dramelio.Common.Caching.CacheStorage.GetItem<List<BillExpense>>
                        (Dramelio.Common.Caching.CacheItemStatusType.BillExpenses))
                        if (exp.ItemType == BillExpenseItemType.NetTotal)
                        {
                            netTotal = (BillExpense)exp.Clone();
                            break;
                        }

                    if (netTotal != null)
                        sender.Add(netTotal);
                }

                if (netTotal != null)
                    break;

                CreateDefaults(sender);
            }

            // The net total takes the value passed in by the caller. ProcessExpenses later
            // overwrites it with the computed figure.
            netTotal.ExpenseCalcType = CalculationType.Dynamically;
            netTotal.Value = netTotalVal;
            netTotal._jobBill = ParentVendorBill;
            netTotal.Title = NetTotalTitle;
            netTotal.ItemType = BillExpenseItemType.NetTotal;
            netTotal.ExpenseCalcType = CalculationType.Dynamically;

            return created;
        }

        /// <summary>
        /// Creates base Defaults for this collection this is the parent 
        /// object for the rest of the values. With these values the rest of the systems can
        /// properly be calculated.
        /// </summary>
        /// <param name="sender"></param>
        static internal void CreateDefaults(this ICollection<BillExpense> sender)
        {
            // Sub Total
            BillExpenseType bill = new BillExpenseType();

            // The subtotal type is defined as 100 percent of the subtotal, so it equals the
            // subtotal.
            bill.ItemType = BillExpenseItemType.SubTotal;
            bill.ExpenseCalcFrom = CalculationFromType.SubTotal;
            bill.Factor = 100M;
            bill.ExpenseCalcType = CalculationType.Precentage;
            bill.TableTypes = Order.Expenses.ApplyTableType.All;
            bill.Title = SubTotalTitle;
            bill.SortOrder = -1;
            bill.Save();

            // SalesTax
            bill = new BillExpenseType();

            bill.ItemType = BillExpenseItemType.SalesTax;
            bill.ExpenseCalcFrom = CalculationFromType.SubTotal;
            // The sales tax is a percentage of the subtotal. For example, a subtotal of 100 gives
            // 8.375.
            bill.Factor = 8.375M;
            bill.ExpenseCalcType = CalculationType.Precentage;
            bill.TableTypes = Order.Expenses.ApplyTableType.All;
            bill.Title = "Sales Tax";
            bill.SortOrder = -1;
            bill.Save();

            // NetTotal
            bill = new BillExpenseType();
            bill.ItemType = BillExpenseItemType.NetTotal;
            bill.ExpenseCalcFrom = CalculationFromType.NetTotal;
            bill.Factor = 100M;
            bill.ExpenseCalcType = CalculationType.Dynamically;
            bill.TableTypes = Order.Expenses.ApplyTableType.All;
            bill.Title = NetTotalTitle;
            bill.SortOrder = -1;
            // Saving the sales tax type above already made the amount due type when none existed.
            if (BillExpenseTypes.GetExpense(BillExpenseItemType.NetTotal) == null) bill.Save();

        }


        /// <summary>
        /// For all charges within this object what does it calculate to based on the configuration
        /// whether it is a charge or discount or manual or automatic this method will calulate
        /// all on one loop<BR>
        /// Before you start account for the SubTotal and NetTotal
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="NetTotalVal"></param>
        static public void ProcessExpenses(this ICollection<BillExpense> sender,
            Bill parentVendorBill, decimal subTotal, out decimal netTotalVal)
        {

            // The net total starts at the subtotal, so the base items are set up before any
            // charges are applied.
            netTotalVal = subTotal;
            bool created = false;

            // Create Defaults and init
            created = sender.GetBaseItems(parentVendorBill, netTotalVal);

            List<BillExpense> exp = new List<BillExpense>(sender);
            // Only items that are not calculated dynamically, that have a non-zero expense type ID
            // and that match the method's base (subtotal or net total) are processed. Discount
            // items count against the net total and all other items count towards it.
            foreach (BillExpense item in sender) // Pass 1
            {
                decimal itemVal;
                CalcItemsFromSubTotal(item, subTotal, out itemVal);
                netTotalVal += itemVal;
                CalcItemsFromNetTotal(item, subTotal, out itemVal);
                netTotalVal += itemVal;
            }

            // Then Asign to the sub and net values
            for (int x = 0; x <= exp.Count - 1; x++)
                if (exp[x].ItemType == BillExpenseItemType.NetTotal)
                {
                    exp[x].Value = netTotalVal;
                    break;
                }
        }

        /// <summary>
        /// Calculate items from net total 
        /// </summary>
        /// <param name="item"></param>
        /// <param name="subTotal"></param>
        /// <param name="netTotalVal"></param>
       static internal  void CalcItemsFromNetTotal(BillExpense item, decimal subTotal,out decimal netTotalVal)
        {
            // From Net-Total
            netTotalVal = 0m;
            // The non-short-circuit & means every operand is evaluated. None of them has side
            // effects, so the result is the same as with &&.
            if (item.ExpenseCalcType != CalculationType.Dynamically & item.BillExpenseTypeID != 0 &
                  item.ExpenseCalcFrom == CalculationFromType.NetTotal)
            {
                // Item Process
                item.ProcessExpense(subTotal, netTotalVal);

                // Item NetTotal
                if (item.ItemType == BillExpenseItemType.Discount)
                    netTotalVal -= item.Value;
                else
                    netTotalVal += item.Value;
            }
        }

        /// <summary>
        /// Calculate items from SubTotal
        /// </summary>
        /// <param name="item"></param>
        /// <param name="subTotal"></param>
        /// <param name="netTotalVal"></param>
      static internal  void CalcItemsFromSubTotal(BillExpense item, decimal subTotal, out decimal netTotalVal)
        {
            netTotalVal = 0m;

            if (item.ExpenseCalcType != CalculationType.Dynamically & item.BillExpenseTypeID != 0 &
               item.ExpenseCalcFrom == CalculationFromType.SubTotal)
            {
                // Item Process
                item.ProcessExpense(subTotal, 0);

                // Item NetTotal
                if (item.ItemType == BillExpenseItemType.Discount)
                    netTotalVal -= item.Value;
                else
                    netTotalVal += item.Value;
            }
        }

        /// <summary>
        ///   For now  Disable tax of type specified
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="Type"></param>
        public static void Discharge(this ICollection<BillExpense> sender, Catalog.LineItemType Type)
        {
            // Turns off automatic calculation and zeroes the value. Nothing happens when the type
            // is absent.
            BillExpense Item = sender.GetItemByType(Type);
            if (Item != null)
            {
                Item.AutoCalc = false;
                Item.Value = 0m;
            }
        }

        /// <summary>
        /// Gets the comissionable vendor expenses from this collection
        /// </summary>
        /// <param name="sender"></param>
        /// <returns></returns>
        public static BillExpense[] GetComissionExpenses(this ICollection<BillExpense> sender)
        {
            BillExpense[] exps = new BillExpense[0];

            // Subtotal and net total rows are skipped. An item is kept only when its value is
            // above zero and it has at least one global or own commission. An empty collection
            // gives a zero-length array, never null.
            foreach (BillExpense exp in sender)
                if (!(exp.ItemType == BillExpenseItemType.SubTotal || exp.ItemType == BillExpenseItemType.NetTotal))
                    if (!(exp.Value <= 0 || (exp.GlblCommissions.Count <= 0 && exp.Comissions.Count <= 0)))
                    {
                        // The array grows by one slot for each match, so the order follows the
                        // collection's enumeration.
                        Array.Resize(ref exps, exps.Length + 1);
                        exps[exps.Length - 1] = exp;
                    }

            return exps;

        }
    }
    #endregion

    #region VendorBillItem extension class
    /// <summary>
    /// Vendorbill extnsion metods for list of bill items
    /// </summary>
    public static class VendorBillItemExtension
    {
        /// <summary>
        /// Sums the Amount of every item. For example, 2.50 and 7.50 give 10.00; an empty list
        /// gives 0.
        /// </summary>
        public static decimal Total(this ICollection<BillItem> sender)
        {
            decimal total = 0m;
            foreach (BillItem item in sender)
                    total += item.Amount;

            return total;
        }
    }
    #endregion

    #region Vendors collection
    /// <summary>
    /// Vendors collection of vendorss
    /// </summary>
    public class Vendors:List<Vendor>
    {

        #region Factories
        public static Vendors GetActiveVendors()
        {
            Vendors vendors = new Vendors();
            // Status 0 is the filter used for active vendors.
            vendors.Load(" Status=" + (int)Common.ObjectStatus.Active);
            return vendors;
        }

        #endregion

        #region Private

        private void PopuateFromReader(string Sql, System.Data.SqlClient.SqlParameter[] Parms)
        {
            // The reader is disposed when the block ends, even if Fill throws.
            using (IDataReader rcs = Dramelio.Data.Tools.DbTools.ExecuteReader(Sql, Parms, DataCon.ConnectionString))
            {
                while (rcs.Read())
                   { // Add new item
                        Vendor vendor = new Vendor();
                        vendor.Fill(rcs);
                        this.Add(vendor);
                    }
            }
        }
        #endregion

        #region Load Methods

        /// <summary>
        /// The collection is cleared first, so a reload replaces its contents instead of adding to
        /// them.
        /// </summary>
        public void Load(string Condition)
        {

            this.Clear();

            // Where
            if (Condition.Length > 0)
                if (Condition.ToLower().IndexOf(" where ") == -1)
                    Condition = " where " + Condition;


            PopuateFromReader(Common.SQLS.Sqls.GetIt(Common.SQLS.SQPE.Vendors) + Condition, null);
        }

        private void LoadSynced()
        {
            // The sync filter is appended directly after the query, so that query must not already
            // contain a where clause.
            string Sql = Common.SQLS.Sqls.GetIt(Common.SQLS.SQPE.VendorsUndsynced) + "  where Accounts.SyncStatus=0";
            PopuateFromReader(Sql, null);
        }

        public static Vendors GetUnSynced()
        {
            Vendors vendors = new Vendors();
            vendors.LoadSynced();
            return vendors;
        }
        #endregion
    }
    #endregion
}
