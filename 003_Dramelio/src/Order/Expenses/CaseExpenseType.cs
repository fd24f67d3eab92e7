using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Common.Caching;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;
using Dramelio.Interfaces;
using Dramelio.Inventory;

namespace Dramelio.Order.Expenses
{
    /// <summary>
    /// A kind of charge worked on a case (sub total, discount, tax, service charge ...): how it is
    /// worked (ExpenseCalcType on ExpenseCalcFrom with Factor) and on which tables (TableTypes, or
    /// the Tables listed). Like BillExpenseType, its ID is the ID of the account its amounts are
    /// posted to (CaseExpenseCollection.Archive), made when it is first saved.
    /// </summary>
    [Serializable]
    [XmlRoot("CasesExpenseTypes")]
    [DBTable("CasesExpenseTypes", new[] { "CaseExpenseTypeID" }, "")]
    public class CaseExpenseType : TORVARABase, IJobExpenseType
    {
        public const string AccountSuffix = "CaseXP";
        private TableCaseExpenseTypes _Tables;

        public CaseExpenseType()
        {
            Title = "";
        }

        public CaseExpenseType(int cExpID) : this()
        {
            if (cExpID > 0) Load(cExpID);
        }

        [DBField("CaseExpenseTypeID", SqlDbType.Int, false)]
        public virtual int CaseExpenseTypeID { get; set; }

        [Browsable(false)]
        [DBField("TaxAgencyID", SqlDbType.Int, true)]
        public virtual int TaxAgencyID { get; set; }

        [DBField("Factor", SqlDbType.Decimal, false)]
        public virtual decimal Factor { get; set; }

        [DBField("ExpenseCalcType", SqlDbType.Int, false)]
        public virtual CalculationType ExpenseCalcType { get; set; }

        [DBField("ExpenseCalcFrom", SqlDbType.Int, false)]
        public virtual CalculationFromType ExpenseCalcFrom { get; set; }

        [DBField("ItemType", SqlDbType.Int, false)]
        public virtual CaseExpenseItemType ItemType { get; set; }

        [DBField("Title", SqlDbType.VarChar, false)]
        public virtual string Title { get; set; }

        [DBField("SortOrder", SqlDbType.Int, false)]
        public virtual int SortOrder { get; set; }

        /// <summary>
        /// The table types the charge is put on; All puts it on every case.
        /// </summary>
        [DBField("TableTypes", SqlDbType.Int, false)]
        public virtual ApplyTableType TableTypes { get; set; }

        /// <summary>
        /// Only active types are put on cases (CacheStorage).
        /// </summary>
        [Browsable(false)]
        [DBField("Status", SqlDbType.Int, false)]
        public virtual ObjectStatus Status { get; set; }

        /// <summary>
        /// The tables the charge is put on, when it is not put on a whole table type.
        /// </summary>
        public virtual TableCaseExpenseTypes Tables
        {
            get
            {
                if (_Tables == null)
                {
                    _Tables = new TableCaseExpenseTypes();
                    if (CaseExpenseTypeID > 0) _Tables.Load(CaseExpenseTypeID);
                }
                return _Tables;
            }
        }

        public virtual bool Load(int CaseExpenseTypeID)
        {
            bool found = LoadRow(Fill, null, "Select * from CasesExpenseTypes where CaseExpenseTypeID=@ID", new SqlParameter("ID", CaseExpenseTypeID));
            _Tables = null;
            return found;
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }

        /// <summary>
        /// A new type first gets its account: under the sales tax payable account for taxes, the
        /// discount account for discounts, the service or delivery charge accounts for those, else
        /// under income. Saving any other type makes sure the Sub Total and Amount Due types every
        /// case needs exist (CaseExpenseCollection.ProcessExpenses).
        /// </summary>
        private void SaveMe(DataCon dcon)
        {
            if (ItemType != CaseExpenseItemType.SubTotal && ItemType != CaseExpenseItemType.NetTotal)
            {
                if (CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.SubTotal) == null)
                    new CaseExpenseType
                    {
                        ItemType = CaseExpenseItemType.SubTotal,
                        TableTypes = ApplyTableType.All,
                        Title = CaseExpenseCollection.SubTotalTitle,
                        Factor = 100,
                        ExpenseCalcFrom = CalculationFromType.SubTotal,
                        ExpenseCalcType = CalculationType.Dynamically
                    }.Save(dcon);
                if (CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.NetTotal) == null)
                    new CaseExpenseType
                    {
                        ItemType = CaseExpenseItemType.NetTotal,
                        TableTypes = ApplyTableType.All,
                        Title = CaseExpenseCollection.NetTotalTitle,
                        Factor = 100,
                        ExpenseCalcFrom = CalculationFromType.NetTotal,
                        ExpenseCalcType = CalculationType.Dynamically,
                        SortOrder = 10000
                    }.Save(dcon);
            }
            if (CaseExpenseTypeID != 0) return;
            DefaultAccountType parent;
            ChartAccountType chart = ChartAccountType.Income;
            switch (ItemType)
            {
                case CaseExpenseItemType.SalesTax:
                case CaseExpenseItemType.Tax:
                    parent = DefaultAccountType.SalesTaxPayable;
                    chart = ChartAccountType.Payable;
                    break;
                case CaseExpenseItemType.Discount:
                    parent = DefaultAccountType.DiscountAccount;
                    chart = ChartAccountType.SalesDiscountIncome;
                    break;
                case CaseExpenseItemType.ServiceCharge:
                    parent = DefaultAccountType.ServiceCharge;
                    break;
                case CaseExpenseItemType.DeliveryCharge:
                    parent = DefaultAccountType.DeliveryCharge;
                    break;
                default:
                    parent = DefaultAccountType.Income;
                    break;
            }
            CaseExpenseTypeID = AccountCollection.CreateObjectAccount(0, AccountSuffix, Title, Title, DocumentType.Financial, chart, 0,
                Accountant.GetDefaultSysAccount(parent).AccountID, dcon).AccountID;
        }

        public virtual bool Save()
        {
            return Save(null) == 1;
        }

        public override int Save(DataCon dcon)
        {
            if (dcon == null) return OnConnection(null, Save);
            SaveMe(dcon);
            base.Save(dcon);
            if (_Tables != null) _Tables.Save(CaseExpenseTypeID, dcon);
            CacheStorage.ResetItem(CacheItemStatusType.CaseExpenses);
            CacheStorage.ResetItem(CacheItemStatusType.TablesCaseExpenses);
            return 1;
        }

        /// <summary>
        /// Deletes the type and its table links; charges already put on cases stay.
        /// </summary>
        public virtual void Delete()
        {
            OnConnection(null, dcon =>
            {
                DbTools.ExecuteNonQuery("Delete from TableCaseExpenseTypes where CaseExpenseTypeID=@ID", DataCon.ConnectionString,
                    new IDataParameter[] { new SqlParameter("ID", CaseExpenseTypeID) }, dcon);
                Delete(dcon, "");
            });
            CacheStorage.ResetItem(CacheItemStatusType.CaseExpenses);
            CacheStorage.ResetItem(CacheItemStatusType.TablesCaseExpenses);
        }
    }
}
