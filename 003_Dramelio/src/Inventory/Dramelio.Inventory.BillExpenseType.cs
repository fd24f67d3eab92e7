using System;
using System.Collections.Generic;
using System.Text;
using Dramelio.Data;
using Dramelio.Data.Extensions;
using Dramelio.Financial.Accounts;
using System.Xml.Serialization;
using System.Data;
using Dramelio.Common;
using Dramelio.Model.Employees.Commissions;
using System.ComponentModel;
using Dramelio.Data.Attributes;

namespace Dramelio.Inventory
{
    /// <summary>
    /// Represents a Bill expense and /or alot metadata for expense types.
    /// </summary>
    [Serializable]
    [XmlRoot("BillsExpenseTypes")]
    [DBTable("BillsExpenseTypes", new[] { "BillExpenseTypeID" },"","FillPricekey")]
    public class BillExpenseType : TORVARABase
    {
        /// <summary>
        /// Const define ending phrase for the bills expense account system account
        /// </summary>
        public const string AccountSuffix = "BillXP";
        /// <summary>
        /// internal control over adding account id's
        /// </summary>
        bool addFlag = false;
        /// <summary>
        /// internal storage for commissin list
        /// </summary>
        List<EmployeeComission> _Commissions;
        /// <summary>
        /// internal storage for parrent account if
        /// </summary>
        int _ParentAccountID;
        /// <summary>
        /// Creates a new instance.
        /// </summary>
        public BillExpenseType()
        {
            // Title starts empty rather than null.
            Title = "";
        }
        /// <summary>
        /// Creates a storage for given instanceT
        /// </summary>
        /// <param name="cExpID"></param>
        public BillExpenseType(int cExpID)
        {
            Title = "";
            // An ID of 0 or less leaves an empty, unsaved instance.
            if (cExpID > 0)
            {
                Load(cExpID);
            }
        }
        /// <summary>
        /// use this extension for apply item flag overrides
        /// </summary>
        [DBField("TableTypes", SqlDbType.Int, false, false)]
        public virtual Order.Expenses.ApplyTableType TableTypes
        {
            get;
            set;
        }
        /// <summary>
        /// Represents the expense record id.
        /// </summary>
        [DBField("BillExpenseTypeID", SqlDbType.Int, false, false)]
        public virtual int BillExpenseTypeID
        {
            get;
            set;
        }
        /// <summary>
        /// Represents the Agency ID of the IRS agency for this expense
        /// </summary>
        [Browsable(false)]
        [DBField("TaxAgencyID", SqlDbType.Int, true, false)]
        public virtual int TaxAgencyID
        {
            get;
            set;
        }
        /// <summary>
        /// represents the factor amount (could be precentage or a dollar amount)
        /// </summary>
        [DBField("Factor", SqlDbType.Decimal, false, false)]
        public virtual decimal Factor { get; set; }
        /// <summary>
        /// represents of the expense is preset (modifyable expense) or saved with bill.
        /// </summary>
        [DBField("ExpenseCalcType", SqlDbType.Int, false, false)]
        public virtual CalculationType ExpenseCalcType { get; set; }
        /// <summary>
        /// represents the definition of the expense and how it alots (effects logic of algoritim)
        /// </summary>
        [DBField("ExpenseCalcFrom", SqlDbType.Int, false, false)]
        public virtual CalculationFromType ExpenseCalcFrom { get; set; }
        /// <summary>
        /// Represents the lineitem aspect of the expense.
        /// </summary>
        [DBField("ItemType", SqlDbType.Int, false, false)]
        public virtual BillExpenseItemType ItemType { get; set; }
        /// <summary>
        /// definition fof the definition
        /// </summary>
        [DBField("Title", SqlDbType.NVarChar, false, false)]
        public virtual string Title { get; set; }
        /// <summary>
        /// This is the storage for the parrent account associated with this expense type.
        /// </summary>
        public virtual int ParentAccountID
        {
            get
            {
                return _ParentAccountID;
            }
            set
            {
                _ParentAccountID = value;
            }
        }
        /// <summary>
        /// Represnets the sort order for the line items
        /// </summary>
        [DBField("SortOrder", SqlDbType.Int, false, false)]
        public virtual int SortOrder { get; set; }
        /// <summary>
        /// Returns the commissions that use this expense record.
        /// </summary>
        public virtual List<EmployeeComission> Comissions
        {
            get
            {
                // Commissions are loaded on first access, filtered by the current
                // BillExpenseTypeID, and then kept for the life of this instance.
                if (_Commissions == null)
                {
                    _Commissions = new List<EmployeeComission>();
                    _Commissions.Load(" ExpenseTypeID=" + BillExpenseTypeID);
                }
                return _Commissions;
            }
            protected set
            {
                _Commissions = value;
            }
        }

        /// <summary>
        /// Loads the obect based on its record id.
        /// </summary>
        /// <param name="BillExpenseTypeID"></param>
        /// <returns></returns>
        public virtual bool Load(int BillExpenseTypeID)
        {
            return base.Load(" where BillExpenseTypeID=" + BillExpenseTypeID);
        }

        void SaveMe(DataCon dcon)
        {
            // Saving any other type first makes sure a Sub Total and an Amount Due record exist,
            // saved on the same connection so they join the caller's transaction. Those nested
            // saves skip this block because their own ItemType is SubTotal or NetTotal, so the
            // calls do not recurse.
            if (ItemType != Inventory.BillExpenseItemType.SubTotal &&
                ItemType != Inventory.BillExpenseItemType.NetTotal)
            {
                BillExpenseType exp;
                exp = BillExpenseTypes.GetExpense(Inventory.BillExpenseItemType.SubTotal);
                if (exp == null)
                {
                    exp = new BillExpenseType();
                    exp.ItemType = Inventory.BillExpenseItemType.SubTotal;
                    exp.TableTypes = Dramelio.Order.Expenses.ApplyTableType.All;
                    exp.Title = "Sub Total";
                    exp.Factor = 100;
                    exp.ExpenseCalcFrom = Inventory.CalculationFromType.SubTotal;
                    exp.ExpenseCalcType = Inventory.CalculationType.Precentage;
                    exp.Save(dcon);
                }
                exp = BillExpenseTypes.GetExpense(Inventory.BillExpenseItemType.NetTotal);
                if (exp == null)
                {
                    exp = new BillExpenseType();
                    exp.ItemType = Inventory.BillExpenseItemType.NetTotal;
                    exp.TableTypes = Dramelio.Order.Expenses.ApplyTableType.All;
                    exp.Title = "Amount Due";
                    exp.ExpenseCalcFrom = Inventory.CalculationFromType.NetTotal;
                    exp.Factor = 100;
                    exp.ExpenseCalcType = Inventory.CalculationType.Dynamically;
                    exp.Save(dcon);
                }
            }
            // A record ID of 0 marks a new record. For a new record a receivable ledger account is
            // created first, and its AccountID becomes BillExpenseTypeID. This must happen before
            // base.Save so the row is stored under that ID.
            addFlag = BillExpenseTypeID == 0;
            if (addFlag == true)
            {
                DocumentType t = Dramelio.Financial.Accounts.DocumentType.Financial;
                int l = ParentAccountID;
                // A parent account of 0 falls back to the default Receivable system account.
                if (l == 0)
                {
                    l = Dramelio.Financial.Accounts.Accountant.GetDefaultSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.Receivable).AccountID;
                }
                BillExpenseTypeID = AccountCollection.CreateObjectAccount(BillExpenseTypeID, AccountSuffix,
                    Title,
                    BillExpenseTypeID + "-" + AccountSuffix, t, Dramelio.Financial.Accounts.ChartAccountType.Recievable, 0, l, dcon).AccountID;
            }
            // Built-in types get fixed positions so the bill reads in order: sub total and
            // discounts at 0, sales tax at 1, surcharge and tip at 9999, and amount due at 10000,
            // always last.
            switch (ItemType)
            {
                case BillExpenseItemType.SalesTax:
                    SortOrder = 1;
                    break;
                case BillExpenseItemType.SubTotal:
                case BillExpenseItemType.Discount:
                    SortOrder = 0;
                    break;
                case BillExpenseItemType.ServiceCharge:
                case BillExpenseItemType.Tip:
                    SortOrder = 9999;
                    break;
                case BillExpenseItemType.NetTotal:
                    SortOrder = 10000;
                    break;
                default:
                    // Other types are pushed past the shared counter. For example, with
                    // crSortOrder at 1 and SortOrder at 0, the counter becomes 2 and SortOrder is
                    // set to 2. A SortOrder already above the counter is kept.
                    if (SortOrder <= crSortOrder)
                    {
                        crSortOrder += 1;
                        SortOrder = crSortOrder;
                    }
                    break;
            }
        }
        // Static, so one counter is shared by all instances in the process. It starts at 1 on each
        // run.
        internal static int crSortOrder = 1;

        /// <summary>
        /// Saves self based on control of  transaction level
        /// </summary>
        /// <returns></returns>
        public virtual bool Save()
        {
            return Save(null);
        }
        /// <summary>
        /// Saves as the level of a transaction
        /// </summary>
        /// <param name="dcon"></param>
        /// <returns></returns>
        /// <exception cref="Exception"></exception>
        public virtual bool Save(DataCon dcon)
        {
            // When a connection is passed in, the caller owns the transaction, so this method
            // neither commits nor closes it. It still rolls back on failure before rethrowing.
            bool off = false;
            if (dcon == null)
            {
                dcon = new DataCon(DataCon.ConnectionString);
            }
            else
            {
                off = true;
            }
            try
            {
                SaveMe(dcon);
                base.Save(dcon);
                // Both cached expense lists are cleared so the next read picks up this change.
                Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.BillExpenses);
                Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.TablesBillExpenses);
                if (!off)
                {
                    dcon.Commit();
                }
            }
            catch (Exception exp)
            {
                dcon.RollBack();
                throw exp;
            }
            finally
            {
                if (!off)
                {
                    dcon.Close();
                    dcon.Dispose();
                }
            }
            return true;
        }
        /// <summary>
        /// Fils the record from the passed reader
        /// </summary>
        /// <param name="reader"></param>
        public virtual void Fill(System.Data.IDataReader reader)
        {
            // Columns are read by position: 0 ID, 1 tax agency, 2 factor, 3 calc type, 4 calc
            // from, 5 item type, 6 title, 7 sort order, 8 table types. The select order must
            // match.
            BillExpenseTypeID = reader.GetInt32(0);
            // The tax agency column may be null, and then TaxAgencyID keeps its current value.
            if (!reader.IsDBNull(1))
            {
                TaxAgencyID = reader.GetInt32(1);
            }
            Factor = reader.GetDecimal(2);
            ExpenseCalcType = (CalculationType)reader.GetValue(3).ToInt();
            ExpenseCalcFrom = (CalculationFromType)reader.GetValue(4).ToInt();
            ItemType = (BillExpenseItemType)reader.GetValue(5).ToInt();
            Title = reader.GetString(6);
            SortOrder = reader.GetInt32(7);
            TableTypes = (Dramelio.Order.Expenses.ApplyTableType)reader.GetInt32(8);
        }
    }
}
