using System;
using Dramelio.Companies;

namespace Dramelio.Common.SQLS
{
    /// <summary>
    /// The base SELECTs of the business objects, keyed by SQPE, and the fragments that keep a
    /// query to the current company. Each statement is written for its callers: they append
    /// " where ...", " and ..." (where the statement ends inside a where clause or a join's ON
    /// condition) or " Order By ...", and most fill objects by column position, so the column
    /// lists below follow the Fill methods.
    /// The company fragments carry the company id itself (an int of the session, not user input),
    /// because the callers run them with parameter lists of their own or none.
    /// </summary>
    public class Sqls
    {
        public static string GetIt(SQPE key)
        {
            switch (key)
            {
                #region Items
                case SQPE.BaseItemsSQL:
                    return "Select LineItems.* from LineItems ";
                // "Select LineItems.* " is cut off (18 characters) to build an ID filter from it;
                // the caller adds " and LineItems.Active=.. And CompanyID=..", a category and the order.
                case SQPE.ItemsSQL1:
                    return "Select LineItems.* from LineItems , CompaniesAccounts Where CompaniesAccounts.CompanyAccountID = LineItems.ID ";
                // The child items of every parent (LineItem.Fill reads ParentLineItemID).
                case SQPE.ItemsRelation:
                    return "Select LR.ParentLineItemID, LI.* from LineItemsRelations LR Inner Join LineItems LI On LI.ID = LR.ChildLineItemID ";
                // The attributes of the items; the caller adds " And ObjectID In (...)".
                case SQPE.ItemsUDFSQl:
                    return "Select CA.*, DA.Title, DA.AttributeType, DA.SortOrder from UDFItems CA Inner Join UDF DA On DA.UDFID = CA.UDFID ";
                case SQPE.ItemSubItemsTable:
                    return "Select SubItems.* from SubItems ";
                case SQPE.SubItemsCache:
                    return "Select LineItemsSubItems.* from LineItemsSubItems ";
                case SQPE.ItemsUnSynced:
                    return "Select LineItems.* from LineItems Inner Join Accounts On Accounts.AccountID = LineItems.ID Where Accounts.SyncStatus = 0 ";
                // One table only: the caller has SqlCommandBuilder write its insert command
                // (@ClientID, @LineItemID, @SubItemID, @Price) from it.
                case SQPE.ItemsClientSpecialItem:
                    return "Select ClientID, LineItemID, SubItemID, Price from ClientLineItems ";
                #endregion

                #region Stations
                case SQPE.StationsBaseSQL:
                    return "Select Stations.* from Stations ";
                case SQPE.StationItems:
                    return "Select Distinct Stations.* from Stations Inner Join LineItemsStations On LineItemsStations.StationID = Stations.StationID ";
                case SQPE.StationDefaultItem:
                    return "Select LineItems.* from LineItems Inner Join LineItemsStations lsta On lsta.LineItemID = LineItems.ID ";
                case SQPE.StationCategoryies:
                    return "Select LineItemsStations.LineItemID, LineItemsStations.StationID from LineItemsStations ";
                #endregion

                #region Employees
                // The caller turns "select " into "Select Top 10 " and adds its own filter.
                case SQPE.EmpBase:
                    return "Select Employees.* from Employees " + GetJoin("Employees.ID");
                // The caller adds " and <condition>" and " order by name".
                case SQPE.EmpsBase:
                    return "Select Employees.* from Employees Where Employees.ID In (Select CompanyAccountID from CompaniesAccounts Where CompanyID = " + Services.CurrentCompanyID + ") ";
                case SQPE.EmpClockedInID:
                    return "Select Distinct Employees.* from Employees Inner Join EmployeesTimeSheet TS On TS.EmployeeID = Employees.ID "
                        + " Where TS.ArchiveID Is Null And TS.ClockIn Is Not Null And TS.ClockOut Is Null ";
                // EmployeeTimeEntry.Fill: the time sheet's columns, then the employee's name (8).
                case SQPE.EmpTimeSheet:
                    return "Select EmployeesTimeSheet.*, Employees.Name EmployeeName from EmployeesTimeSheet Inner Join Employees On Employees.ID = EmployeesTimeSheet.EmployeeID ";
                case SQPE.SelectAllEmployeeTimeEntries:
                    return "Select * from EmployeesTimeSheet ";
                case SQPE.EmpsTimeSheet:
                    return "Select Distinct Employees.* from Employees Inner Join EmployeesTimeSheet On EmployeesTimeSheet.EmployeeID = Employees.ID ";
                case SQPE.EmpsArchTimeSheet:
                    return "Select Distinct Employees.* from Employees Inner Join EmployeesTimeSheet On EmployeesTimeSheet.EmployeeID = Employees.ID "
                        + " Inner Join Archives Arc On Arc.ArchiveID = EmployeesTimeSheet.ArchiveID ";
                case SQPE.EmpsCount:
                    return "Select Count(Distinct EmployeeID) from EmployeesTimeSheet ";
                case SQPE.EmpsCommission:
                    return "Select * from EmployeeComissions ";
                #endregion

                #region Expense Type
                case SQPE.CaseExpenseTypeLoad:
                    return "Select * from CasesExpenseTypes ";
                #endregion

                #region Security Roles
                // Role columns (RoleID, Active, RoleName, RoleType) first, as Role.Fill reads them.
                case SQPE.SecuirtyRoleBase:
                    return "Select RoleID, Active, RoleName, RoleType from SecuirtyRoles ";
                // One row per role and attribute (a role without attributes gives one row with a
                // null attribute), filtered by the caller on sor (the role's object, employee or client).
                case SQPE.SecuirtyRoleWzAtt:
                    return "Select Sr.RoleID, Sr.Active, Sr.RoleName, Sr.RoleType, SrA.AttributeID, SrA.ObjectCode, SrA.Action, SrA.Valid, SrA.CheckType, SrA.LimitValue, SrA.MinValue, SrA.UseLoggedIn "
                        + " from SecuirtyRoles Sr Inner Join SecuirtyObjectRoles sor On sor.RoleID = Sr.RoleID Left Outer Join SecuirtyRoleAttributes SrA On SrA.RoleID = Sr.RoleID ";
                case SQPE.SecuirtyRoleDistinct:
                    return "Select Distinct Sr.RoleID, Sr.Active, Sr.RoleName, Sr.RoleType, SrA.AttributeID, SrA.ObjectCode, SrA.Action, SrA.Valid, SrA.CheckType, SrA.LimitValue, SrA.MinValue, SrA.UseLoggedIn "
                        + " from SecuirtyRoles Sr Inner Join SecuirtyObjectRoles sor On sor.RoleID = Sr.RoleID Left Outer Join SecuirtyRoleAttributes SrA On SrA.RoleID = Sr.RoleID ";
                #endregion

                #region Categories
                case SQPE.CategoriesBase:
                    return "Select * from categories ";
                // One row per category and attribute; the caller adds "Where <condition>".
                case SQPE.CategoriesJoined:
                    return "Select * from categories Left Join UDFItems CA On CA.ObjectID = categories.ID And CA.ObjectCode = 'Category' Left Join UDF DA On CA.UDFID = DA.UDFID ";
                case SQPE.CategoriesJoinedLight:
                    return "Select ID, Name, Code, CategoryStatus, Type, SortOrder from categories ";
                #endregion

                #region Guest Comment
                // The company's guest comments; the caller adds " and GuestComments.Status = 0".
                case SQPE.GuestComment:
                    return "Select GuestComments.* from GuestComments Where GuestComments.GuestCommentID In (Select CompanyObjectID from CompaniesObjects Where CompanyObjectType = "
                        + (int)CompanyObjectType.GuestComment + " And CompanyID = " + Services.CurrentCompanyID + ") ";
                #endregion

                #region Financial.Accounts
                case SQPE.AccountSummary:
                    return "Select DEf.* from DefaultAccounts DEf ";
                case SQPE.AccountsUnSynced:
                    return "Select DEf.*, Accounts.SyncStatus from DefaultAccounts DEf Inner Join Accounts On Accounts.AccountID = DEf.AccountID ";
                case SQPE.AccountGetSysAccount2:
                    return "Select DefaultAccounts.* from DefaultAccounts ";
                #endregion

                #region Vendors
                case SQPE.Vendors:
                    return "Select * from Vendors ";
                case SQPE.VendorsUndsynced:
                    return "Select Vendors.* from Vendors Inner Join Accounts On Accounts.AccountID = Vendors.VendorID ";
                #endregion

                // The company's business days; the caller adds " and CreateDate Between ...".
                case SQPE.ArchivesBaseLoad:
                    return "Select ArchiveID, CreateDate, CreateBy, BusinessDate, CompanyID from Archives Where CompanyID = " + Services.CurrentCompanyID + " ";
                case SQPE.ClientsBase:
                    return "Select Clients.ID, Clients.Name, IsNull(Clients.QBName, '') QBName, Clients.Active, IsNull(Clients.OfficialName, '') OfficialName, Clients.Type from Clients ";
                case SQPE.ReminderBase:
                    return "Select ReminderID, ReminderName, Frequently, Status, CreateDate, CreateBy, Type, Description, StartDate from Reminders ";
                case SQPE.ReminderItemBase:
                    return "Select ReminderSheet.ReminderItemID, ReminderSheet.ReminderID, ReminderSheet.DueDate, ReminderSheet.Action, ReminderSheet.Description "
                        + " from ReminderSheet Inner Join Reminders On Reminders.ReminderID = ReminderSheet.ReminderID ";
                // The reminders due by @now; the caller adds the bracketed action filter.
                case SQPE.ReminderItemsCheck:
                    return GetIt(SQPE.ReminderItemBase) + " Where ReminderSheet.DueDate <= @now And ";
                case SQPE.UDFBase:
                    return "Select * from UDF ";
                case SQPE.UDFItemsBase:
                    return "Select CDA.*, DA.AttributeType, DA.Title, DA.SortOrder from UDFItems CDA Inner Join UDF DA On DA.UDFID = CDA.UDFID ";
                // Time, user, action, machine, text and order of the log lines (LogItemReturn).
                case SQPE.LogBaseActionMerged:
                    return "Select LA.Tdate, IsNull(Emps.Name, '') UserName, IsNull(ActT.DisplayName, Cast(LA.Action as varchar(10))) Action, IsNull(LA.MachineName, '') MachineName, LA.Log, LA.CaseID "
                        + " from LogActions LA Left Outer Join Employees Emps On Emps.ID = LA.UserID Left Outer Join ActionTypes ActT On ActT.EnumValue = LA.Action ";
                default:
                    throw new ArgumentException("No SQL for " + key);
            }
        }

        /// <summary>
        /// " and col In (the current company's orders)", to follow a where clause on an order ID.
        /// </summary>
        public static string GetOIDRule(string col)
        {
            return " and " + GetIDRule(col);
        }

        /// <summary>
        /// "col In (the current company's orders)", a condition on an order ID.
        /// </summary>
        public static string GetIDRule(string col)
        {
            return " " + col + " In (Select ID from Cases Where CompanyID = " + Services.CurrentCompanyID + ") ";
        }

        /// <summary>
        /// A join keeping the rows whose col is an object of the current company, of the given
        /// kind; the caller may extend its ON condition with " and ...".
        /// </summary>
        public static string GetObjJoin(string col, CompanyObjectType type)
        {
            if (type == CompanyObjectType.Account)
                return GetJoin(col);
            return " Inner Join CompaniesObjects COB On COB.CompanyObjectID = " + col + " And COB.CompanyObjectType = " + (int)type
                + " And COB.CompanyID = " + Services.CurrentCompanyID + " ";
        }

        /// <summary>
        /// A join keeping the rows whose col is an account of the current company.
        /// </summary>
        public static string GetJoin(string col)
        {
            return " Inner Join CompaniesAccounts CAC On CAC.CompanyAccountID = " + col + " And CAC.CompanyID = " + Services.CurrentCompanyID + " ";
        }

        /// <summary>
        /// The condition on a row's own CompanyID column (callers put their alias before it).
        /// </summary>
        public static string OnlyCompanyConstraint
        {
            get { return " CompanyID = " + Services.CurrentCompanyID + " "; }
        }

        public static string CompanyConstraint
        {
            get { return " AgencyID In (Select CompanyAccountID From CompaniesAccounts Where" + OnlyCompanyConstraint + ") "; }
        }
    }
}
