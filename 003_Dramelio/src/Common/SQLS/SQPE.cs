/*
 * Names the stored SQL statements that the data layer fetches by key. For example,
 * UDFCollection.Load passes SQPE.UDFBase to Sqls.GetIt and appends its own WHERE and ORDER BY text
 * to the result.
 */
using System;

namespace Dramelio.Common.SQLS
{
    public enum SQPE
    {
        #region "Items"
        /// <summary>
        /// Members without an explicit value number from 0 in declaration order, with regions
        /// making no difference. BaseItemsSQL is 0, Vendors is 40 and TaskGroupBase ends at 60.
        /// Adding, removing or moving a member shifts every later implicit value.
        /// </summary>
        BaseItemsSQL,
        ItemsSQL1,
        ItemsGetCategoryID,
        ItemsRelation,
        ItemsUDFSQl,
        ItemsUnSynced,
        ItemsParentUnSynced,
        ItemsClientSpecialItem,
        SubItemsCache,
        ItemSubItemsTable,
        #endregion

        #region "Stations"
        StationsBaseSQL,
        StationItems,
        StationDefaultItem,
        StationCategoryies,
        #endregion
        #region "Employees"
        EmpBase,
        EmpsBase,
        EmpUSPSAuthorize,
        EmpCodeAuthorize,
        EmpClockedInID,
        EmpTimeSheet,
        #endregion

        #region "Expense Type"
        CaseExpenseTypeCache,
        CaseExpenseTypeBase,
        #endregion

        #region "Tables"
        TablesBaseSQL,
        TablesOpened,
        TablesRefresh,
        #endregion

        #region "Security Roles"
        SecuirtyRoleDistinct,
        SecuirtyRoleBase,
        SecuirtyRoleWzAtt,
        #endregion

        #region "Categories"
        CategoriesBase,
        CategoriesJoined,
        #endregion

        #region Employees
        EmpsTimeSheet,
        EmpsCount,
        EmpsArchTimeSheet,
        EmpsCommission,
        #endregion

        #region Guest Comment
        GuestComment,
        #endregion


        #region Financial.Accounts
        AccountSummary,
        AccountsUnSynced,
        AccountGetSysAccount,
        AccountGetSysAccount2,
        AccountGetSysAccount3,
        #endregion
        

        #region Vendors
        /// <summary>
        /// Two keys share this line: Vendors is 40 and VendorsUndsynced is 41.
        /// </summary>
        Vendors,VendorsUndsynced,
        #endregion
        CaseExpenseTypeLoad,
        ArchivesBaseLoad,


        ReservationEntriesBase,

        ClientsBase,
        ReminderBase,
        ReminderItemBase,
        ReminderItemsCheck,
        UDFBase,
        UDFItemsBase,
        LogBase,
        LogBaseActionMerged,
        
        BillExpenseTypeLoad,
        BillExpenseTypeCache,

        //Items
        ItemPreferedUnitMeasureID,
        ItemPreferedUnitMeasureName,

        PriceListBase,

        CategoriesJoinedLight,

        TaskBase,

        TaskGroupBase,


        /// <summary>
        /// Values jump to 231 here, so this enum uses none of 61 through 230. Implicit members
        /// added before this line stay clear of it until their count passes 230.
        /// </summary>
        TablesOpenedWithTotal = 231,
        SelectAllEmployeeTimeEntries = 232
    }




}
