/*
 * Declares the enums that classify reports, custom reports and their groups, report SQL views and
 * chart additions, plus the IReporter contract for report generators. IReporter links them: its
 * Type property takes a ReportType, and its date grouping uses a reminders frequency type.
 */
using System;
using System.Collections.Generic;
using Dramelio.Common.Caching;

namespace Dramelio.Reports
{
    #region enums

    /// <summary>
    /// type of report (i.e. new cases, closed cases, etc.)
    /// </summary>
    public enum ReportType
    {
        /// <summary>
        /// Every member here has an explicit number, so reordering the declarations does not change
        /// the integer any value converts to.
        /// </summary>
        OpenCases = 0,
        ClosedCases = 1,
        ArchivedCases = 2,
        Custom = 3,
        Expenses = 4,
        Employees = 5,
        BestSellingEmployees = 6,
        BestSellingCategories = 7,
        BestSellingItems = 8,
        ItemsInventory = 9,
        SlowSellingEmployees = 10,
        SlowSellingCategories = 11,
        SlowSellingItems = 12,
        Unspesified = 13,
        EmployeesComission = 14,
        BestSellingTime = 15,
        SlowSellingTime = 16,
        QuickReport = 17,
        DelaySampleBatchReport = 18,
        ExpenseStatement = 19,
        BestSplit = 20,
        SlowSplit = 21,
        /// <summary>
        /// These aliases reuse existing constants. For example, SalesByItem and SalesbyItems both
        /// equal BestSellingItems (8), so a switch cannot hold separate case labels for an alias
        /// and its target.
        /// </summary>
        ItemSellingFrequently = BestSellingItems, SalesByItem = BestSellingItems, SalesbyItems = BestSellingItems,
        TopSalesClerk = BestSellingEmployees, SalesByEmployees = BestSellingEmployees,
        SalesbyEMP = BestSellingEmployees, SalesbyCategory = BestSellingCategories,
        /// <summary>
        /// Daily resumes the distinct numbering at 22, right after SlowSplit (21), and StaffReport
        /// at 27 is the highest value.
        /// </summary>
        SalesReportbyHour = BestSellingTime, ReorderLevel = ItemsInventory, Daily = 22,
        GroupedDatedTransactionsSummary = 23, ItemAnalysis = 24, ItemVoidFrequently = 25,
        OrderItemBuyFrequently = 26, StaffReport = 27

    }

    /// <summary>
    /// type of custom reports
    /// </summary>
    public enum CustomReportType
    {
        ItemsBalance = 0,
        OutOfStock = 1,
        OverStock = 2,
        StockToOrder = 3,
        StockByWareHouse = 4,
        InventoryAdjustment = 5,
        CustomersBalance = 6, EndValueAnalysis = 7, ItemStatus = 8, TransactionReport = 9
    }

    /// <summary>
    /// group of custom reports
    /// </summary>
    public enum CustomReportGroupType
    {
        /// <summary>
        /// Undefined is 0, so a field of this type that is never assigned reads as Undefined.
        /// </summary>
        Undefined = 0,
        Inventory = 1,
        Employees = 2,
        Vendors = 3,
        Clients = 4,
        Sales = 5,
        Statistics = 6,
        Transactions = 7,
        Custom = 8,
        CreditCards = 9,
        admn = 10,
        Accounts = 11, Balance = 12, DateTotals = 13, General = 14, Reports = 15, StandardReports = 16,
        TransTypes = 17
    }

    public enum RptSqlViewType
    {
        SalesItems = 0,
        CurrentOpenedCaseExpenses = 1,
        CurrentClosedCaseExpenses = 2,
        CasesUDF = 3,
        CurrentCsUDFs = 4,
        SalesCategories = 5,
        SalesEmployees = 6,
        SalesItemsHourly = 7,
        ChekCases = 8,
        ChekCasesItemsFoxPro = 9,
        GetReceiptText = 10
    }

    /// <summary>
    /// report chart add type
    /// </summary>
    public enum ChartAddType
    {
        /// <summary>
        /// These members have no explicit numbers, so they take 0 to 5 in declaration order, and
        /// inserting a member shifts every later value.
        /// </summary>
        Curve,
        Bar,
        ErrorBar,
        HILowBar,
        PieSlice,
        Stock
    }

    #endregion //enums

    #region interface

    /// <summary>
    /// Contract for a report generator: settings such as MaxReturn, StartDate, EndDate and
    /// ArchiveID go in through properties, and results come back as untyped objects.
    /// </summary>
    public interface IReporter
    {
        Dramelio.Data.Search.SearchEngine Engine { get; }
        int MaxReturn { get; set; }
        DateTime StartDate { get; set; }
        DateTime EndDate { get; set; }
        int ArchiveID { get; set; }
        object ReportList { get; }
        object SortableReportList { get; }
        ReportType Type { get; set; }
        /// <summary>
        /// Generate takes provider-neutral DbParameter values while BaseParms exposes
        /// IDbDataParameter, and it returns object, so callers must cast the result.
        /// </summary>
        object Generate(System.Data.Common.DbParameter[] parms);
        void Print();
        void Clear();
        Dictionary<string, GASearchParm> FitlerParms { get; }
        System.Data.IDbDataParameter[] BaseParms { get; }
        bool IsDateGrouped { get; set; }
        Dramelio.Reminders.DateFrequentlyType DateGroupType { get; set; }
    }

    #endregion //interface
}
