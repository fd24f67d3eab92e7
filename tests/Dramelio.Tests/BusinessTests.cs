/*
 * Integration tests that save entities, run the catalog, employee, account and report queries, and
 * read the stored rows back with plain SQL to check what the business layer wrote. DbTest's
 * constructor runs before each test. It points DataCon and Services at the connection string in
 * POS_CONNECTION_STRING, selects company 1 and authenticates user code "1", so every test acts as
 * that user in that company. Unique keeps names from colliding across runs on the same database.
 * Scalar reads a single value back with positional parameters. SeedDefaultCharges inserts the
 * charge types that a check's totals depend on. Both test classes join the "db" collection defined
 * here.
 */
using System;
using System.Data;
using System.Linq;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Companies;
using Dramelio.Data;
using Dramelio.Data.Search;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;
using Dramelio.Interfaces;
using Dramelio.Inventory;
using Dramelio.Model.Employees;
using Dramelio.Order.Expenses;
using Dramelio.POS.Tables;
using Dramelio.POS;
using Dramelio.Reports;
using Dramelio.Security;
using Xunit;

namespace Dramelio.Tests
{
    /// <summary>
    /// The business layer (003) over the SQL Server stand-in (POS_CONNECTION_STRING), as the seeded
    /// administrator (code 1) of company 1. The tests share the logged-in user, so they run one by one.
    /// </summary>
    [CollectionDefinition("db", DisableParallelization = true)]
    public class DbCollection { }

    /// <summary>
    /// Base for the database test classes. xUnit creates a new instance for each test, so the
    /// constructor resets the static connection, company and user every time.
    /// </summary>
    public abstract class DbTest
    {
        /// <summary>
        /// The authenticated employee, kept so a test can compare it with the creator stamped on a
        /// saved row.
        /// </summary>
        protected readonly Employee Admin;

        protected DbTest()
        {
            // Read fresh for each test. DataCon and Services hold the value in static members, and
            // Services gets the same string so both layers use one database.
            DataCon.ConnectionString = Environment.GetEnvironmentVariable("POS_CONNECTION_STRING");
            Services.ConnectionString = DataCon.ConnectionString;
            // Saves link new objects to this company, which the CompaniesObjects and
            // CompaniesAccounts queries in the tests check against.
            Services.CurrentCompanyID = 1;
            // Authenticated after the connection and company are in place. The warehouse test
            // shows that a save stamps this employee's ID as the creator.
            Admin = Employee.AuthnicateUser("1");
        }

        /// <summary>
        /// The default charges, as 006 SetupChecker.CreateDefault makes them on a new database: a check's totals need them.
        /// </summary>
        protected static void SeedDefaultCharges()
        {
            // Only the Sub Total type is looked for. The three types are inserted together on the
            // first call, and every later call returns here, so each database gets one set.
            if (AConv.ToInt(Scalar("Select Count(*) from CasesExpenseTypes Where ItemType=@p0", (int)CaseExpenseItemType.SubTotal)) > 0) return;
            // All three are percentages at factor 100 that apply to every table type. Sub Total is
            // figured from the subtotal; Net Total and Discount are figured from the net total.
            new CaseExpenseType { Title = "Sub Total", ExpenseCalcFrom = CalculationFromType.SubTotal, TableTypes = ApplyTableType.All, Factor = 100,
                ExpenseCalcType = CalculationType.Precentage, ItemType = CaseExpenseItemType.SubTotal }.Save();
            new CaseExpenseType { Title = "Net Total", ExpenseCalcFrom = CalculationFromType.NetTotal, TableTypes = ApplyTableType.All, Factor = 100,
                ExpenseCalcType = CalculationType.Precentage, ItemType = CaseExpenseItemType.NetTotal, SortOrder = 10000 }.Save();
            new CaseExpenseType { Title = "Discount", ExpenseCalcFrom = CalculationFromType.NetTotal, TableTypes = ApplyTableType.All, Factor = 100,
                ExpenseCalcType = CalculationType.Precentage, ItemType = CaseExpenseItemType.Discount, SortOrder = 999 }.Save();
        }

        protected static string Unique(string prefix)
        {
            // Appends the first 8 hex digits of a new GUID, so Unique("w") gives a 9-character
            // name that differs on each call.
            return prefix + Guid.NewGuid().ToString("N").Substring(0, 8);
        }

        protected static object Scalar(string sql, params object[] values)
        {
            // Each value becomes a parameter named p0, p1 and so on, in order, so the SQL refers
            // to the first value as @p0 and the second as @p1.
            var parms = new IDataParameter[values.Length];
            for (int i = 0; i < values.Length; i++) parms[i] = new System.Data.SqlClient.SqlParameter("p" + i, values[i]);
            // Returns the first column of the first row as an object; callers convert it with
            // AConv.
            return DbTools.ExecuteScaller(sql, parms, DataCon.ConnectionString);
        }
    }

    /// <summary>
    /// Round trips of single entities: insert, load by ID, update, delete, and the rows linked to
    /// them.
    /// </summary>
    [Collection("db")]
    public class DataLayerEntityTests : DbTest
    {
        [Fact]
        public void WarehouseIsInsertedLoadedUpdatedAndDeleted()
        {
            var w = new Warehouse { Name = Unique("w"), Code = Unique("c") };
            // Save assigns the new key to WareHouseID. As the next assertion checks, it also
            // records the warehouse as a company 1 object in CompaniesObjects.
            w.Save();
            Assert.True(w.WareHouseID > 0);
            Assert.Equal(1, AConv.ToInt(Scalar("Select Count(*) from CompaniesObjects Where CompanyID=1 and CompanyObjectID=@p0 and CompanyObjectType=@p1", w.WareHouseID, (int)CompanyObjectType.Warehouse)));

            // The int constructor reads the row back, so the checks run on stored values rather
            // than on the instance that saved them.
            var loaded = new Warehouse(w.WareHouseID);
            Assert.Equal(w.Name, loaded.Name);
            Assert.Equal(Admin.ID, loaded.CreateByID);
            loaded.Name = Unique("renamed");
            loaded.Save();
            Assert.Equal(loaded.Name, new Warehouse(w.WareHouseID).Name);
            // UpdateField writes one column straight to the row. The instance read afterwards
            // confirms the change without a full Save.
            loaded.UpdateField("Name", "Back Store");
            Assert.Equal("Back Store", new Warehouse(w.WareHouseID).Name);

            // After Delete, Load on an empty Warehouse returns false for the old ID, showing the
            // row is gone.
            loaded.Delete(null, "");
            Assert.False(new Warehouse().Load(w.WareHouseID));
        }

        [Fact]
        public void StreetAddressWithNoKnownZipIsStored()
        {
            var w = new Warehouse { Name = Unique("w"), Code = Unique("c"), Location = "12 Main St" };
            w.Save();
            // FullAddressOnly is multi-line text, so line breaks are turned into spaces. With only
            // Location set, the result must be the street alone.
            Assert.Equal("12 Main St", new Warehouse(w.WareHouseID).Infos.FullAddressOnly.Replace("\n", " "));
        }

        [Fact]
        public void ClientIsLinkedOnceAndSavedAgainUnderItsOwnName()
        {
            var client = new Dramelio.Clients.Client { Name = Unique("cl") };
            client.Save();
            client.OfficialName = Unique("o");
            // The second Save updates the same client, and the count that follows proves the
            // company link row was written only once.
            client.Save();
            Assert.Equal(1, AConv.ToInt(Scalar("Select Count(*) from CompaniesAccounts Where CompanyAccountID=@p0", client.ID)));
            // A second client with the same Name must fail on Save. Assert.Throws needs exactly
            // System.Exception, not a subclass.
            Assert.Throws<Exception>(() => new Dramelio.Clients.Client { Name = client.Name }.Save());
        }

        [Fact]
        public void PriceListLoadedRenamedAndSavedKeepsItsClients()
        {
            var client = new Dramelio.Clients.Client { Name = Unique("cl") };
            client.Save();
            var list = new Dramelio.Pricing.PriceList { Name = Unique("p"), AssignedTo = Dramelio.Pricing.PriceListAssignType.Clients };
            list.Clients.Add(new Dramelio.Pricing.PriceListClient { ClientID = client.ID });
            list.Save();
            // As the Price Manager loads the lists and saves them on Save and Close.
            var lists = new Dramelio.Pricing.PriceListCollection();
            lists.Load();
            var loaded = lists.GetPriceListByID(list.PriceListID);
            loaded.Name = Unique("renamed");
            loaded.Save();
            // After the loaded list is renamed and saved, its ClientPriceLists row must still name
            // the first client. Scalar reads the first matching row.
            Assert.Equal(client.ID, AConv.ToInt(Scalar("Select ClientID from ClientPriceLists Where PriceListID=@p0", list.PriceListID)));
            // Its clients, once read, hold the stored one, so a client added joins it.
            var second = new Dramelio.Clients.Client { Name = Unique("cl") };
            second.Save();
            loaded.Clients.Add(new Dramelio.Pricing.PriceListClient { ClientID = second.ID });
            loaded.Save();
            // Two rows: the one already stored plus the one just added, with no duplicate of the
            // first.
            Assert.Equal(2, AConv.ToInt(Scalar("Select Count(*) from ClientPriceLists Where PriceListID=@p0", list.PriceListID)));
            // Read by its ID, it is no default list either.
            var byID = new Dramelio.Pricing.PriceList(list.PriceListID, true) { Name = Unique("byID") };
            byID.Save();
            // The row under the same ID takes the new name, so the list loaded by its constructor
            // saves as an update.
            Assert.Equal(byID.Name, Scalar("Select Name from PriceLists Where PriceListID=@p0", list.PriceListID));
        }

        [Fact]
        public void ClientWithoutCasesIsDeletedWithItsAddress()
        {
            var client = new Dramelio.Clients.Client { Name = Unique("cl") };
            client.Phone = "555-0101";
            client.Save();
            // Delete reports success with true. Both the Clients row and the client's addressBook
            // rows, found by ItemID and the Client contact type, must then be gone.
            Assert.True(client.Delete());
            Assert.Equal(0, AConv.ToInt(Scalar("Select Count(*) from Clients Where ID=@p0", client.ID)));
            Assert.Equal(0, AConv.ToInt(Scalar("Select Count(*) from addressBook Where ItemID=@p0 and ItemType=@p1", client.ID, (int)ContactInfoType.Client)));
        }

        [Fact]
        public void ItemKeepsAnOptionGivenOnlyItsNameAndPrice()
        {
            // As the modifier editor's Add New Option makes it.
            var item = new LineItem { Name = Unique("m"), Type = LineItemType.NonInventoryItem };
            // The option is created with its owning collection, and only its name and price are
            // set.
            item.SItems.Add(new SubItem(item.SItems) { Name = "oat", Price = 1.5m });
            item.Save();
            // Reloaded through the two-argument constructor, the item must hold exactly one option
            // priced 1.5, since Single throws on none or several.
            Assert.Equal(1.5m, new LineItem(item.ID, true).SItems.Cast<SubItem>().Single().Price);
        }

        [Fact]
        public void ItemOptionKeepsItsNameAndAccountWhenReloaded()
        {
            var item = new LineItem { Name = Unique("m"), Type = LineItemType.NonInventoryItem };
            item.SItems.Add(new SubItem(item.SItems) { Name = "oat", Price = 1.5m, AccountNumber = "4000" });
            item.Save();
            // The same round trip with an account number, checking that the name and AccountNumber
            // come back unchanged.
            SubItem option = new LineItem(item.ID, true).SItems.Cast<SubItem>().Single();
            Assert.Equal("oat", option.Name);
            Assert.Equal("4000", option.AccountNumber);
        }

        [Fact]
        public void SearchEngineJoinsAndFiltersWithParameters()
        {
            var emp = new Employee { Name = Unique("s") };
            // The saved employee also gets an Accounts row whose AccountID equals its ID, which
            // the join below depends on.
            emp.Save();
            var engine = new SearchEngine("Employees", "e");
            engine.AddFields("Name", "Employees", "e");
            engine.AddFields("AccountNumber", "Accounts", "a");
            engine.AddJoin("Accounts", "a", TableJoinType.Inner, "a.AccountID = e.ID");
            // Filters on the first 6 of the name's 9 characters, so StartWith is matched as a true
            // prefix. The 5 random hex digits in it keep a second match unlikely.
            engine.AddParameter("Name", "Employees", emp.Name.Substring(0, 6), DbFieldCompareType.StartWith);
            engine.AddParameter("Active", "Accounts", true, DbFieldCompareType.Equal);

            DataTable rows = engine.GetDataTable(null);
            // Single row expected: the Active condition on the joined table does not drop the
            // employee's new account.
            Assert.Single(rows.Rows);
            // The account number is built from the employee ID, a dash and Employee.Suffix.
            Assert.Equal(emp.ID + "-" + Employee.Suffix, rows.Rows[0]["AccountNumber"]);
        }
    }

    /// <summary>
    /// The statements of Sqls as their callers run them, and a report over inserted sales.
    /// </summary>
    [Collection("db")]
    public class QueryTests : DbTest
    {
        [Fact]
        public void CatalogQueriesFindTheCompanysItemsCategoriesAndStations()
        {
            var category = new Category { Name = Unique("c"), Code = Unique("k"), Type = CategoryType.SalesItems };
            category.Save(null);
            var item = new LineItem { Name = Unique("i"), BasePrice = 3, CategoryID = category.CategoryID, Type = LineItemType.NonInventoryItem };
            item.Save();
            // An item of the same category that belongs to company 2 (an item takes the logged-in user's company).
            var other = new LineItem { Name = Unique("i"), BasePrice = 3, CategoryID = category.CategoryID, Type = LineItemType.NonInventoryItem };
            other.Save();
            // Moves the second item to company 2 by rewriting its company link. The Single calls
            // below pass only if the category queries leave it out.
            Scalar("Update CompaniesAccounts Set CompanyID=2 Where CompanyAccountID=@p0", other.ID);
            var station = new Station { StationName = Unique("s"), PrinterPath = Unique("p"), LineWidth = 40 };
            station.Save();

            Assert.Contains(ItemsCollection.GetItems(true).Cast<LineItem>(), i => i.ID == item.ID);
            // A category's items of every status, or of one, are only the current company's.
            Assert.Equal(item.ID, ItemsCollection.GetItems(ObjectStatus.Unspesified, category.CategoryID, "").Cast<LineItem>().Single().ID);
            // Filtering on Active gives the same single item, so a newly saved item counts as
            // active.
            Assert.Equal(item.ID, ItemsCollection.GetItems(ObjectStatus.Active, category.CategoryID, "").Cast<LineItem>().Single().ID);
            Assert.Contains(CategoriesCollection.GetAll(true, CategoryType.SalesItems).Cast<Category>(), c => c.CategoryID == category.CategoryID);
            // A SalesItems category must not appear in the BuyingItems listing.
            Assert.DoesNotContain(CategoriesCollection.GetAll(true, CategoryType.BuyingItems).Cast<Category>(), c => c.CategoryID == category.CategoryID);
            // Stations are looked up by printer path, and the unique path makes the match exactly
            // one.
            Assert.Equal(station.StationID, Stations.GetStationByPrinter(station.PrinterPath).Cast<Station>().Single().StationID);
        }

        [Fact]
        public void CategoryFieldValueIsFoundWhenTheCategoriesAreListed()
        {
            var category = new Category { Name = Unique("c"), Code = Unique("k"), Type = CategoryType.SalesItems };
            category.Save(null);
            // Read back before the attribute is added, so the second Save updates a stored
            // category rather than the instance that inserted it.
            category = new Category(category.CategoryID);
            category.Attributes.Add("ForeColor", "-16777216");
            category.Save(null);
            // As the order screen's CatalogCategoryViewer lists the categories.
            var listed = new CategoriesCollection();
            // The first argument is an SQL condition on categories.ID; the second is left empty.
            listed.Load("categories.ID=" + category.CategoryID, "");
            // The null-conditional gives null when the attribute is missing, so the test fails on
            // the assertion rather than with a NullReferenceException.
            Assert.Equal("-16777216", listed.Cast<Category>().Single().Attributes["ForeColor"]?.Value);
        }

        [Fact]
        public void EmployeeAndExpenseTypeQueriesFindTheirRows()
        {
            var emp = new Employee { Name = Unique("e") };
            emp.Save();
            // Clocking in puts the employee among the returned Employee objects, and clocking out
            // takes them out again.
            emp.ClockIn();
            Assert.Contains(EmployeeCollection.GetClockedInEmployeesID().Cast<Employee>(), e => e.ID == emp.ID);
            emp.ClockOut();
            Assert.DoesNotContain(EmployeeCollection.GetClockedInEmployeesID().Cast<Employee>(), e => e.ID == emp.ID);

            // A percentage charge with factor 0 is still saved and listed by Load.
            var type = new CaseExpenseType { Title = Unique("x"), Factor = 0, ExpenseCalcType = CalculationType.Precentage, TableTypes = ApplyTableType.All };
            type.Save();
            var types = new CaseExpenseTypeCollection();
            types.Load();
            Assert.Contains(types, t => t.CaseExpenseTypeID == type.CaseExpenseTypeID);
        }

        [Fact]
        public void FinanceAccountsAreListedByTheirDocumentType()
        {
            var bank = new Account { AccountName = Unique("b"), DocumentType = DocumentType.Bank, ChartAccountType = ChartAccountType.FinanceAccount };
            bank.Save();
            var card = new Account { AccountName = Unique("c"), DocumentType = DocumentType.CreditCard, ChartAccountType = ChartAccountType.FinanceAccount };
            card.Save();
            AccountCollection banks = AccountCollection.GetAccountsByType(DocumentType.Bank, false);
            // Each entry wraps its Account, which is where the AccountID is read.
            Assert.Contains(banks, a => a.Account.AccountID == bank.AccountID);
            Assert.DoesNotContain(banks, a => a.Account.AccountID == card.AccountID);
        }

        [Fact]
        public void BestSellingItemsReportSumsAndRanksTheOpenShiftSales()
        {
            var top = new LineItem { Name = Unique("top"), BasePrice = 4, Type = LineItemType.NonInventoryItem };
            top.Save();
            var table = new Table { Name = Unique("t"), TableType = TableType.DinnerInHouse };
            table.Save();
            // Opened with price list 0, so the item sells at its base price of 4.
            POSOrder order = Table.GetNewJob(2, table.TableID, 0, TableType.DinnerInHouse, null);
            // Quantity 50, stamped at 3 PM today so the hourly report has a known hour.
            order.Items.Add(top.ID, 0, 50, false, 0).AddDate = DateTime.Today.AddHours(15);
            order.Save();

            var report = new ItemsReport(ReportType.BestSellingItems, 0);
            report.Search(null);
            ItemAnalysisItem row = report.ReportList.Single(i => i.ItemID == top.ID);
            Assert.Equal(50, row.SalesQty);
            // Value is quantity times price: 50 × 4 = 200.
            Assert.Equal(200m, row.Value);
            // The first row holds the largest quantity, so the list is ranked from most sold down.
            Assert.Equal(report.ReportList.Max(i => i.SalesQty), report.ReportList[0].SalesQty);
            foreach (ReportType type in new[] { ReportType.BestSellingItems, ReportType.SlowSellingItems })
            {
                var txnReport = new TxnReoprt(type, 0);
                txnReport.Search(null);
                // The transaction report lists the same 50 under both the best-selling and the
                // slow-selling types.
                Assert.Equal(50, txnReport.ReportList.Single(i => i.ItemID == top.ID).SalesQty);
            }

            var hourly = new ItemsReport(ReportType.BestSellingTime, 0);
            hourly.Search(null);
            // Hour 15 is labelled in 12-hour form, "3 PM", in ItemName.
            Assert.Equal("3 PM", hourly.ReportList.Single(i => i.OrderHour == 15).ItemName);
        }

        [Fact]
        public void SetupIsCompleteOnlyOnceThisMachineIsSetUpToo()
        {
            // Creates one of each record the setup check is expected to need: role, table, vendor,
            // warehouse, category, item, station and three system accounts.
            new Role { RoleName = Unique("r"), Active = true }.Save();
            new Table { Name = Unique("t"), TableType = TableType.Bar }.Save();
            new Vendor { Name = Unique("v") }.Save();
            var warehouse = new Warehouse { Name = Unique("w"), Code = Unique("c") };
            warehouse.Save();
            var category = new Category { Name = Unique("c"), Code = Unique("k") };
            category.Save(null);
            new LineItem { Name = Unique("i"), CategoryID = category.CategoryID }.Save();
            var station = new Station { StationName = Unique("s"), PrinterPath = Unique("p"), LineWidth = 40 };
            station.Save();
            var accounts = new[] { DefaultAccountType.BankAccount, DefaultAccountType.DrawerAccount, DefaultAccountType.SafeBoxAccount }.Select(type =>
            {
                ISystemAccount account = Accountant.CreateNewSysAccount(type);
                account.Name = Unique(type.ToString());
                Accountant.SaveAccount(account);
                return account.AccountID;
            }).ToArray();
            // The IDs come back in input order (bank, drawer, safe box). Only the drawer and safe
            // box IDs go into the machine settings.
            thisMachineSettings.DrawerAccountID = accounts[1];
            thisMachineSettings.SafeAccountID = accounts[2];
            thisMachineSettings.WareHouseID = warehouse.WareHouseID;
            // With -1 as the receipt station, everything else is in place, yet IsAllGood must
            // still be false.
            thisMachineSettings.RecieptStationID = -1;
            Assert.False(SetupChecker.IsAllGood());
            // The station as an earlier run stored it on this machine, not yet read by this one.
            Microsoft.VisualBasic.Interaction.SaveSetting("welteVelPos", "General", "RecieptStationID", station.StationID.ToString());
            Assert.False(thisMachineSettings.NotSet);
            thisMachineSettings.RecieptStationID = station.StationID;
            try { Assert.True(SetupChecker.IsAllGood()); }
            finally { thisMachineSettings.DrawerAccountID = thisMachineSettings.SafeAccountID = thisMachineSettings.RecieptStationID = -1; }
        }
    }
}
