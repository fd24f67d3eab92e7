/*
 * Runs the back office against a shared database: sign-in and roles, time sheets, vendor bills,
 * stock, payroll and commissions, agencies, messages, reminders, logging and the day close. Each
 * fact builds its own records through the domain objects and saves them. It then checks the
 * outcome by reloading through an ID-taking constructor, or by raw SQL through Scalar. Scalar also
 * backdates or inserts rows that the objects cannot set. Rows stay from fact to fact, so names go
 * through Unique and the assertions filter by the IDs just created. The day-close fact closes
 * every unarchived open check, not only its own.
 */
using System;
using System.Collections;
using System.Linq;
using Dramelio.Data;
using Dramelio.Catalog;
using Dramelio.Exceptions;
using Dramelio.Financial.Accounts;
using Dramelio.Financial;
using Dramelio.Financial.Payrolls;
using Dramelio.Inventory;
using Dramelio.Messageing;
using Dramelio.Reminders;
using Dramelio.Model.Employees;
using Dramelio.Model.Employees.Commissions;
using Dramelio.Order;
using Dramelio.Order.Expenses;
using Dramelio.Payments;
using Dramelio.POS.Tables;
using Dramelio.Security;
using Xunit;

namespace Dramelio.Tests
{
    /// <summary>
    /// The back office of 003 over the SQL Server stand-in.
    /// </summary>
    [Collection("db")]
    public class BackOfficeTests : DbTest
    {
        /// <summary>
        /// xUnit creates a new instance for every fact, so the default charges are seeded before
        /// each one. The vendor-bill fact's 108.38 depends on the sales tax they include.
        /// </summary>
        public BackOfficeTests()
        {
            SeedDefaultCharges();
        }

        /// <summary>
        /// The hourly rate of 10 is what the payroll fact multiplies by its two clocked hours to
        /// get 20 of its 25.
        /// </summary>
        Employee NewEmployee(string code = null)
        {
            var emp = new Employee { Name = Unique("e"), Code = code, HourlyRate = 10 };
            emp.Save();
            return emp;
        }

        [Fact]
        public void EmployeeLogsInByPinAndItsRoleAllowsOnlyItsActions()
        {
            // Gives a six-digit pin. That keeps pin + "9" at seven digits, which cannot equal any
            // employee code made in this file.
            string pin = new Random().Next(100000, 999999).ToString();
            Employee emp = NewEmployee(pin);
            Assert.Equal(emp.ID, Employee.AuthnicateUser(pin).ID);
            // A wrong pin must throw rather than return null.
            Assert.Throws<GAInvalidLogin>(() => Employee.AuthnicateUser(pin + "9"));

            var role = new Role { RoleName = Unique("r"), Active = true };
            role.Save();
            role.Attributes.Add(new RoleAttribute { Action = ActionType.Print, ObjectCode = "POSOrder", Valid = true });
            // The same 0 is passed to GetRoles below, so the lookup matches exactly this
            // membership.
            role.RoleEmployees.Add(role.NewRoleObject(emp.ID, 0));
            role.Save();

            // Single() also proves the employee gets no other role for Print on POSOrder.
            Assert.Equal(role.RoleID, Roles.GetRoles(emp.ID, 0, "POSOrder", ActionType.Print, true).Single().RoleID);
            // The permission checks run on an employee loaded after the role and its membership
            // were saved, not on the emp object created before them.
            Employee loggedIn = Employee.AuthnicateUser(pin);
            Assert.True(loggedIn.IsAuthorized(ActionType.Print, "POSOrder"));
            Assert.False(loggedIn.IsAuthorized(ActionType.Delete, "POSOrder"));
            // AuthorizationCheck is the throwing form of the refusal that IsAuthorized reports as
            // false.
            Assert.Throws<GAInvalidOperation>(() => loggedIn.AuthorizationCheck(ActionType.Delete, "POSOrder", 0));

            // The right pin on an inactive employee is refused with the same exception as a wrong
            // pin.
            emp.Active = false;
            emp.Save();
            Assert.Throws<GAInvalidLogin>(() => Employee.AuthnicateUser(pin));
        }

        [Fact]
        public void RoleAttributeTakenOutIsGoneAfterSaveAndReload()
        {
            var role = new Role { RoleName = Unique("r"), Active = true };
            role.Attributes.Add(new RoleAttribute { Action = ActionType.Print, ObjectCode = "POSOrder", Valid = true });
            role.Attributes.Add(new RoleAttribute { Action = ActionType.Delete, ObjectCode = "POSOrder", Valid = true });
            role.Save();
            // Index 1 is the Delete attribute, so Print is the only one that should survive.
            role.Attributes.RemoveAt(1);
            role.Save();
            // new Role(id) reads the role back from the database, so this checks the saved rows
            // and not the in-memory list.
            Assert.Equal(ActionType.Print, new Role(role.RoleID).Attributes.Single().Action);
        }

        [Fact]
        public void RoleObjectTakenOutIsGoneAfterSave()
        {
            var role = new Role { RoleName = Unique("r"), Active = true };
            // A random nine-digit code lets the count below find only the object this fact
            // created.
            string code = new Random().Next(100000000, 999999999).ToString();
            role.Objects.Add(new GAObject { ObjectCode = code, ObjectName = Unique("o") });
            role.Objects.Save();
            role.Objects.RemoveAt(0);
            role.Objects.Save();
            // The table name is written as the schema spells it.
            Assert.Equal(0, AConv.ToInt(Scalar("Select Count(*) from SecuirtyObjects Where ObjectCode=@p0", code)));
        }

        [Fact]
        public void SeededAdministratorMayOpenTheRoleEditorAndCloseTheDay()
        {
            // typeof(...).Name yields the bare class name, which serves as the object code the
            // permission is granted on.
            Assert.True(Admin.IsAuthorized(ActionType.ChangeSettings, typeof(EmployeeCollection).Name));
            Assert.True(Admin.IsAuthorized(ActionType.FinalArchives, typeof(Archives).Name));
        }

        [Fact]
        public void ClockingInAndOutRecordsTheHours()
        {
            Employee emp = NewEmployee();
            emp.ClockIn();
            Assert.True(emp.IsClockedIn);
            // Moves the open clock-in two hours back so ClockOut has a known span to record; the
            // Scalar call is used only for its update.
            Scalar("Update EmployeesTimeSheet Set ClockIn=@p0 Where EmployeeID=@p1", DateTime.Now.AddHours(-2), emp.ID);
            emp.ClockOut();
            Assert.False(emp.IsClockedIn);
            // Rounding to one decimal absorbs the seconds that pass between the update and
            // ClockOut, e.g. 2.0003 becomes 2.0.
            Assert.Equal(2m, Math.Round(AConv.ToDecimal(Scalar("Select TotalHours from EmployeesTimeSheet Where EmployeeID=@p0", emp.ID)), 1));
        }
    
        [Fact]
        public void VendorBillRaisesTheBalanceAndACheckPaymentLowersIt()
        {
            var vendor = new Vendor { Name = Unique("v") };
            vendor.Save();
            var bill = new Bill { VendorID = vendor.VendorID };
            bill.BillItems.Add(new BillItem(bill) { UnitCost = 50, Qty = 2 });
            bill.Save();
            // 100 of items and the default sales tax (8.375 %) give 108.38 due.
            Assert.Equal(108.38m, vendor.Balance);

            // Pays 60 of the 108.38 against this bill, dated today, with check number "101":
            // 108.38 − 60 = 48.38.
            vendor.MakePayment(Accountant.accUndepositedFundAcc.AccountID, bill.BillID, 60, "first part", "101");
            // Each assertion reloads the vendor or bill by ID, so the values come from what
            // MakePayment saved.
            Assert.Equal(48.38m, new Vendor(vendor.VendorID).Balance);
            Assert.Equal(48.38m, new Bill(bill.BillID).UnPaidAmount);
            Assert.Equal(60m, new Vendor(vendor.VendorID).LastPaymentAmount);
            Assert.Equal(DateTime.Today, new Vendor(vendor.VendorID).LastPaymentDate.Date);

            // The rest and 1.62 over it, then with no bill open a further check, both dated tomorrow:
            // the later check of the newest day is the last payment, and it adds to the 1.62 paid over.
            new Vendor(vendor.VendorID).MakePayment(Accountant.accUndepositedFundAcc.AccountID, bill.BillID, 50, "rest", DateTime.Today.AddDays(1), "102", null);
            // Bill ID 0 ties the payment to no bill. The first payment of 50 against 48.38 left
            // 1.62 over, and this 10 raises that to 11.62.
            new Vendor(vendor.VendorID).MakePayment(Accountant.accUndepositedFundAcc.AccountID, 0, 10, "ahead", DateTime.Today.AddDays(1), "103", null);
            Assert.Equal(10m, new Vendor(vendor.VendorID).LastPaymentAmount);
            Assert.Equal(DateTime.Today.AddDays(1), new Vendor(vendor.VendorID).LastPaymentDate.Date);
            Assert.Equal(11.62m, new Vendor(vendor.VendorID).ExtraAmount);
        }

        [Fact]
        public void VendorBillsAskedForADateRangeAreOnlyThoseDatedInIt()
        {
            var vendor = new Vendor { Name = Unique("v") };
            vendor.Save();
            // Ten days back puts this bill outside a range of today to today.
            var older = new Bill { VendorID = vendor.VendorID, BillDate = DateTime.Today.AddDays(-10) };
            older.Save();
            // BillDate is left unset and is expected to fall on today, which is the only day in
            // the range.
            var today = new Bill { VendorID = vendor.VendorID };
            today.Save();
            // Single() fails if the older bill is also returned.
            Assert.Equal(today.BillID, new VendorAnalyzer(vendor.VendorID).GetBills(DateTime.Today, DateTime.Today).Single().BillID);
        }

        [Fact]
        public void SavingAChangedBillLineReportsTheRowItWrote()
        {
            // The line's bill is never saved; only the line's own save result is checked.
            var line = new BillItem(new Bill()) { UnitCost = 2, Qty = 10 };
            // Save is internal to the part, so the test reaches it by reflection.
            var save = typeof(BillItem).GetMethod("Save", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic, null, Type.EmptyTypes, null);
            // Invoke returns object, so Assert.Equal compares boxed values: a boxed int 1 passes,
            // but a long 1 would not.
            Assert.Equal(1, save.Invoke(line, null));
        }

        [Fact]
        public void WarehouseDetailAddsUpTheQuantitiesItsBillsBroughtIn()
        {
            var item = new LineItem { Name = Unique("w"), Type = LineItemType.InventoryItem };
            item.Save();
            var w = new Warehouse { Name = Unique("w"), Code = Unique("c") };
            w.Save();
            var vendor = new Vendor { Name = Unique("v") };
            vendor.Save();
            var bill = new Bill { VendorID = vendor.VendorID };
            // Two lines of 5 for the same item and warehouse should be reported as one row
            // totalling 10.
            bill.BillItems.Add(new BillItem(bill) { LineItemID = item.ID, WareHouseID = w.WareHouseID, UnitCost = 1, Qty = 5 });
            bill.BillItems.Add(new BillItem(bill) { LineItemID = item.ID, WareHouseID = w.WareHouseID, UnitCost = 1, Qty = 5 });
            bill.Save();
            // ImportedQty is compared as text, so both the sum and its formatting must come out as
            // "10".
            Assert.Equal("10", new WarehouseAnalyzer { WareHouseID = w.WareHouseID }.GetItemsImports().Single().ImportedQty);
        }

        [Fact]
        public void WarehouseBillsAskedForADateRangeAreOnlyThoseDatedInIt()
        {
            var w = new Warehouse { Name = Unique("w"), Code = Unique("c") };
            w.Save();
            var vendor = new Vendor { Name = Unique("v") };
            vendor.Save();
            // The warehouse is set on the bill itself here, not on bill lines as in the fact
            // above.
            new Bill { VendorID = vendor.VendorID, WareHouseID = w.WareHouseID, BillDate = DateTime.Today.AddDays(-10) }.Save();
            var today = new Bill { VendorID = vendor.VendorID, WareHouseID = w.WareHouseID };
            today.Save();
            Assert.Equal(today.BillID, new WarehouseAnalyzer { WareHouseID = w.WareHouseID }.GetBills(DateTime.Today, DateTime.Today).Single().BillID);
        }

        [Fact]
        public void StockTransferredInKilogramsLeavesOneWarehouseAndReachesTheOther()
        {
            // A unit worth 1000 base units. The expected ±10 below, not ±10000, shows the summary
            // keeps the quantity as passed to AddItem.
            var kg = new UnitMeasure { Name = Unique("kg"), BaseUnitCount = 1000, Unit = 1 };
            kg.Save();
            var item = new LineItem { Name = Unique("t"), Type = LineItemType.InventoryItem, UnitMeasureID = kg.MeasureID };
            item.Save();
            var from = new Warehouse { Name = Unique("w"), Code = Unique("c") };
            from.Save();
            var to = new Warehouse { Name = Unique("w"), Code = Unique("c") };
            to.Save();
            var transfer = new InventoryTransfer();
            // Moves 10 of the item from one warehouse to the other in a single transfer line.
            transfer.AddItem(from.WareHouseID, to.WareHouseID, 0, item.ID, 10);
            transfer.Save();
            string sql = "Select Value from InventorySummary Where ID=@p0 and WareHouseID=@p1";
            // Neither warehouse held the item before, so the source goes negative by exactly the
            // quantity moved.
            Assert.Equal(-10, AConv.ToInt(Scalar(sql, item.ID, from.WareHouseID)));
            Assert.Equal(10, AConv.ToInt(Scalar(sql, item.ID, to.WareHouseID)));
        }
    
        [Fact]
        public void PayrollPaysHoursAndCommissionsAndClaimsThem()
        {
            Employee emp = NewEmployee();
            emp.ClockIn();
            // Backdating by two hours before ClockOut gives 2 hours × rate 10 = 20 to pay.
            Scalar("Update EmployeesTimeSheet Set ClockIn=@p0 Where EmployeeID=@p1", DateTime.Now.AddHours(-2), emp.ID);
            emp.ClockOut();
            // A commission row of 5 written straight to the table with case 0, so the run finds it
            // unclaimed: 20 + 5 = 25.
            Scalar("Insert Into CaseCommissions (CaseID, EmployeeID, Value) Values (0, @p0, 5)", emp.ID);

            var payroll = new Payroll { Name = Unique("p") };
            payroll.Employees.Add(new PayRollEmployee(payroll) { EmployeeID = emp.ID });
            // Running the payroll also saves it, which the reload by PayrollID right after depends
            // on.
            payroll.ProceedPayroll(null);
            Assert.Equal(emp.ID, new Payroll(payroll.PayrollID).Employees.Single().EmployeeID);

            // 2 hours at 10 and 5 of commission.
            Assert.Equal(25m, AConv.ToDecimal(Scalar("Select Value from PayrollPayments Where EmployeeID=@p0", emp.ID)));
            // A claimed time-sheet row carries the payment's ID, so none may stay null after the
            // run.
            Assert.Equal(0, AConv.ToInt(Scalar("Select Count(*) from EmployeesTimeSheet Where EmployeeID=@p0 and PayrollPaymentID Is Null", emp.ID)));
            Assert.Equal(0, AConv.ToInt(Scalar("Select Count(*) from CaseCommissions Where EmployeeID=@p0 and PayrollPaymentID Is Null", emp.ID)));
            // The employee's ID is used as the account ID here; after the 25 the run stands at
            // −25.
            Assert.Equal(-25m, Accountant.GetAccountBalance(emp.ID));

            // A pay-out of 60 (an employee check, as Pay Employee makes it) is counted in the next run's expenses and taken off its total.
            var safe = Accountant.CreateNewSysAccount(DefaultAccountType.SafeBoxAccount);
            safe.Name = Unique("s");
            Accountant.SaveAccount(safe);
            // The empty string is the check number argument.
            emp.MakePayment(safe.AccountID, 60, "advance", "");
            // A new, unsaved run line for the same employee. The hours and commission are already
            // claimed, so its total is 0 − 60 = −60.
            var next = new PayRollEmployee(payroll) { EmployeeID = emp.ID };
            Assert.Equal(60m, next.ExpenseTotal);
            Assert.Equal(-60m, next.TotalAmount);
            // That run claims it, so the run after counts it no more.
            var again = new Payroll { Name = Unique("p") };
            again.Employees.Add(new PayRollEmployee(again) { EmployeeID = emp.ID });
            // This run claims the 60 pay-out, so a line built after it finds no expense left.
            again.ProceedPayroll(null);
            Assert.Equal(0m, new PayRollEmployee(again) { EmployeeID = emp.ID }.ExpenseTotal);
        }

        [Fact]
        public void CommissionOnAChargeForOwnOrdersIsWorkedOnTheEmployeesShare()
        {
            // A 10 % charge on the sub total: 10 on a check of 100.
            var charge = new CaseExpense(new JobCase()) { ExpenseCalcType = CalculationType.Precentage, ExpenseCalcFrom = CalculationFromType.SubTotal, Factor = 10 };
            // Both arguments are 100, so a 10 % charge on the sub total works out to 10.
            charge.ProcessExpense(100, 100);
            // The rule is never saved; GetComission is called on it directly.
            var rule = new EmployeeComission { ExpenseTypeID = 1, Type = ComissionType.HisOrders, FactorType = ComissionFactorType.Percentage, Factor = 50 };
            // A rule on that charge, for own orders: half of the charge on the 40 that the employee rang up, 4, so 2.
            Assert.Equal(2m, rule.GetComission(charge, 40m));
        }

        [Fact]
        public void EmployeeCommissionRuleOnAShiftOfTwoPaysOnlyItsEmployeeOnHisOwnOrders()
        {
            Employee a = NewEmployee(), b = NewEmployee();
            // Looks up the sub-total charge type's ID so the saved rule and the charge below refer
            // to the same type.
            int subTotal = CaseExpenseTypeCollection.GetExpense(CaseExpenseItemType.SubTotal).CaseExpenseTypeID;
            var rule = new EmployeeComission { EmployeeID = a.ID, ExpenseTypeID = subTotal, Type = ComissionType.HisOrders, FactorType = ComissionFactorType.Percentage, Factor = 50 };
            // The rule is saved to the database, and the finally block deletes it so later facts
            // do not pay commissions under it.
            rule.Save();
            try
            {
                // Reset after the rule is saved, so later reads of case-expense data do not come
                // from a cache filled before it.
                Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.CaseExpenses);
                var item = new LineItem { Name = Unique("i"), BasePrice = 1, Type = LineItemType.NonInventoryItem };
                item.Save();
                var check = new JobCase();
                check.Employees.Add(a.ID, true);
                check.Employees.Add(b.ID, false);
                // Each line records who rang it up: a's 30 and b's 70 make a sub total of 100.
                check.Items.Add(item.ID, 0, 1, 30m, false, 0).CreatorID = a.ID;
                check.Items.Add(item.ID, 0, 1, 70m, false, 0).CreatorID = b.ID;
                // A 10 % charge on the sub total, the charge that the rule pays on.
                var charge = new CaseExpense(check) { CaseExpenseTypeID = subTotal, ExpenseCalcType = CalculationType.Precentage, ExpenseCalcFrom = CalculationFromType.SubTotal, Factor = 10 };
                // Both arguments are 100, giving a charge of 10, which the rule splits by share:
                // 10 × 30 / 100 × 50 % = 1.5 for a.
                charge.ProcessExpense(100, 100);
                // Clears whatever charges the check already carried, so the commission is worked
                // on this charge only.
                check.Expenses.Clear();
                check.Expenses.Add(charge);
                bool changed = false;
                // The list passed is empty, yet one commission is expected, so the rule applied is
                // the one saved above.
                new System.Collections.Generic.List<EmployeeComission>().Apply(ref changed, check, 0);
                // Half of the charge on the 30 that a rang up, 1.5; b's 70 earns a nothing under a's rule.
                CaseCommission paid = check.Commissions.Single();
                Assert.Equal(a.ID, paid.EmployeeID);
                Assert.Equal(1.5m, paid.Value);
            }
            finally { rule.Delete(); }
        }

        [Fact]
        public void PayrollRunTakesCashFromTheSafeAndTheCheckFromTheBankAndOwesTheAgencyBothDeductions()
        {
            var safe = Accountant.CreateNewSysAccount(DefaultAccountType.SafeBoxAccount);
            safe.Name = Unique("s");
            // An opening balance of 500 gives the safe something for the cash pay-out to draw
            // down.
            safe.Account.OpenBalance = 500;
            Accountant.SaveAccount(safe);
            var bank = Accountant.CreateNewSysAccount(DefaultAccountType.BankAccount);
            bank.Name = Unique("b");
            bank.Account.OpenBalance = 2000;
            Accountant.SaveAccount(bank);
            var agency = new Agency { AgencyName = Unique("a"), Type = AgencyType.Payroll };
            agency.Save(null);
            Employee byCash = NewEmployee(), byCheck = NewEmployee();

            var payroll = new Payroll { Name = Unique("p") };
            // The fixed 7.50 deduction is owed to the agency once for each employee on the run.
            payroll.Items.Add(new PayrollItem { ItemType = PayrollItemType.Deduction, FactorType = CalculationType.Fixed, Factor = 7.5m, AgencyID = agency.AgencyID });
            // 20 − 7.50 = 12.50 is paid from the safe, leaving 500 − 12.50 = 487.50.
            payroll.Employees.Add(new PayRollEmployee(payroll) { EmployeeID = byCash.ID, Adjustment = 20, PaymentAccountID = safe.AccountID });
            // 30 − 7.50 = 22.50 by check from the bank, leaving 2000 − 22.50 = 1977.50.
            payroll.Employees.Add(new PayRollEmployee(payroll) { EmployeeID = byCheck.ID, Adjustment = 30, PayByCheck = true, PaymentAccountID = bank.AccountID });
            payroll.ProceedPayroll(null);

            // No hours worked: each is paid the adjustment less the 7.50 deduction.
            Assert.Equal(487.5m, Accountant.GetAccountBalance(safe.AccountID));
            Assert.Equal(1977.5m, Accountant.GetAccountBalance(bank.AccountID));
            // Two deductions of 7.50 each give the agency's 15.
            Assert.Equal(15m, Accountant.GetAccountBalance(agency.AgencyID));
            // Each employee is paid exactly what the run owed them, so both balances are back to
            // 0.
            Assert.Equal(0m, Accountant.GetAccountBalance(byCash.ID));
            Assert.Equal(0m, Accountant.GetAccountBalance(byCheck.ID));
            // The safe's opening 500 is a debit: its debits less its credits are its balance.
            Assert.Equal(487.5m, Accountant.GetAccountDebit(safe.AccountID, 0) - Accountant.GetAccountCredit(safe.AccountID, 0));

            // Paid 10 of an adjustment of 30 by check: the check is written for the 10 paid.
            Employee partly = NewEmployee();
            // This run has no payroll items, so no deduction applies to its 10.
            var next = new Payroll { Name = Unique("p") };
            next.Employees.Add(new PayRollEmployee(next) { EmployeeID = partly.ID, Adjustment = 30, PayByCheck = true, PaymentAccountID = bank.AccountID, PaymentAmount = 10 });
            next.ProceedPayroll(null);
            // The bank goes from 1977.50 to 1967.50, down by the 10 paid and not by the full 30
            // adjustment.
            Assert.Equal(1967.5m, Accountant.GetAccountBalance(bank.AccountID));
            Assert.Equal(0m, Accountant.GetAccountBalance(partly.ID));
        }

        [Fact]
        public void PayrollAdditionWithCentsIsPaidToTheCent()
        {
            var safe = Accountant.CreateNewSysAccount(DefaultAccountType.SafeBoxAccount);
            safe.Name = Unique("s");
            safe.Account.OpenBalance = 500;
            Accountant.SaveAccount(safe);
            var agency = new Agency { AgencyName = Unique("a"), Type = AgencyType.Payroll };
            agency.Save(null);
            var payroll = new Payroll { Name = Unique("p") };
            // An addition, not a deduction: the same 7.50 is added to the employee's pay.
            payroll.Items.Add(new PayrollItem { ItemType = PayrollItemType.Addition, FactorType = CalculationType.Fixed, Factor = 7.5m, AgencyID = agency.AgencyID });
            payroll.Employees.Add(new PayRollEmployee(payroll) { EmployeeID = NewEmployee().ID, Adjustment = 20, PaymentAccountID = safe.AccountID });
            // 20 + 7.50 = 27.50 leaves the safe at 500 − 27.50 = 472.50, which shows the cents are
            // not lost.
            payroll.ProceedPayroll(null);

            // No hours worked: the adjustment plus the 7.50 addition.
            Assert.Equal(472.5m, Accountant.GetAccountBalance(safe.AccountID));
        }

        [Fact]
        public void PayrollAgencyIsListedByItsTypeGivenWithOrWithoutWhere()
        {
            var agency = new Agency { AgencyName = Unique("a"), Type = AgencyType.Payroll };
            agency.Save(null);
            // The static lookup by type and the Load with a raw filter should both list the new
            // agency.
            Assert.Contains(Agencies.GetAgency(AgencyType.Payroll), a => a.AgencyID == agency.AgencyID);
            var listed = new Agencies();
            // This Load expects its filter to begin with " Where", unlike the reminder list's Load
            // below, which takes a bare condition.
            listed.Load(" Where Type=" + (int)AgencyType.Payroll);
            Assert.Contains(listed, a => a.AgencyID == agency.AgencyID);
        }

        [Fact]
        public void TaskAndMessageAreSavedAndFoundAgain()
        {
            Employee emp = NewEmployee();
            var group = new TaskGroup { GroupName = Unique("g") };
            group.Save();
            // The task is built with its group and saved on its own. Reloading the group by ID
            // must bring the task back.
            new Task(group) { TaskName = Unique("t"), AssignedTo = emp.ID }.Save();
            Assert.Equal(emp.ID, new TaskGroup(group.GroupID).Tasks.Single().AssignedTo);

            string subject = Unique("m");
            // The two empty lists leave no further recipients besides emp.
            MessageCollection.SendMessage(Admin.ID, new ArrayList { emp.ID }, new ArrayList(), new ArrayList(), subject, "hello");
            // The employee is new, so this message is the only one it can have unread.
            Assert.Equal(1, MessageCollection.GetNewMessagesCount(emp.ID));
            Assert.Equal(subject, MessageCollection.GetNewMessages(emp.ID).Single().Subject);
        }

        [Fact]
        public void WeeklyReminderFromLateDecemberIsDueOnlyWithinItsYear()
        {
            // Starting on 20 December means a third weekly date would fall on 3 January of the
            // next year.
            var r = new Reminder { ReminderName = Unique("r"), Frequently = DateFrequentlyType.Weekly, StartDate = new DateTime(DateTime.Today.Year, 12, 20) };
            r.Save();
            // 20 and 27 December, none in January.
            Assert.Equal(new[] { r.StartDate, r.StartDate.AddDays(7) }, new ReminderItemCollection(r.ReminderID, null).Select(i => i.DueDate).OrderBy(d => d));
        }

        [Fact]
        public void ReminderListHoldsTheSavedReminder()
        {
            var r = new Reminder { ReminderName = Unique("r"), Frequently = DateFrequentlyType.Weekly, StartDate = new DateTime(DateTime.Today.Year, 12, 20) };
            r.Save();
            var list = new ReminderCollection();
            // The filter is a bare condition with no leading Where.
            list.Load("ReminderID=" + r.ReminderID);
            Assert.Equal(r.ReminderName, list.Single().ReminderName);
        }

        [Fact]
        public void ChangingOnlyAnInstanceTheReminderIsNotDueAtIsRefused()
        {
            var r = new Reminder { ReminderName = Unique("r"), Frequently = DateFrequentlyType.Weekly, StartDate = new DateTime(DateTime.Today.Year, 12, 20) };
            r.Save();
            // 21 December is a day after the start and not one of the weekly dates 20 or 27.
            r.CurrentDateTime = r.StartDate.AddDays(1);
            // Saving a change for a date that is not an occurrence must throw rather than save.
            Assert.Throws<TORVARAExecption>(() => r.Save());
        }

        [Fact]
        public void ABurstOfLoggedActionsLeavesThePoolFreeForTheScreensLoads()
        {
            // The log is saved in the background, some ten seconds after the actions.
            for (int i = 0; i < 30; i++) Dramelio.Logging.LogItems.Add(Unique("burst"), ActionType.Action);
            // A work item queued after the burst must run within two seconds, well inside the
            // delay before the log is saved. Any pool threads held by the log would show up here
            // as a timeout.
            var loaded = new System.Threading.ManualResetEventSlim();
            System.Threading.ThreadPool.QueueUserWorkItem(_ => loaded.Set());
            Assert.True(loaded.Wait(2000));
        }
    
        [Fact]
        public void SaleIsPostedBalancedAndTheDayCloseArchivesItWithTheBalances()
        {
            var item = new LineItem { Name = Unique("i"), BasePrice = 10, Type = LineItemType.NonInventoryItem };
            item.Save();
            var table = new Table { Name = Unique("t"), TableType = TableType.DinnerInHouse };
            table.Save();
            // The new order is opened on the saved table as a dine-in job.
            POSOrder order = Table.GetNewJob(2, table.TableID, 0, TableType.DinnerInHouse, null);
            // The quantity here is 2, and 2 × the base price of 10 is the 20 of income asserted
            // below.
            order.Items.Add(item.ID, 0, 2, false, 0);
            order.Save();
            // The bill case's ID becomes the invoice that the payment is applied to.
            int bill = order.BillCase().ID;
            PaymentOption cash = PaymentOptionCollection.GetPaymentOption(PaymentOptionType.Cash);
            // Uses the existing cash option if one is set up and creates one only when none is
            // found.
            if (cash == null)
            {
                cash = new PaymentOption { Name = "Cash", PaymentType = PaymentOptionType.Cash };
                cash.Save();
            }
            // The payment is for the full NetTotal, so closing the check leaves nothing owing.
            order.AppliedPayments.Add(new CasePayment(order) { CaseID = order.ID, InvoiceID = bill, Amount = order.NetTotal, PaymentOptionID = cash.PaymentOptionID });
            order.Save();
            // Closing the check is the step that leads to the postings checked below.
            order.SetStatus(CaseStatus.Closed);

            // The charges (client to income and the charge accounts) and the payment (client to cash).
            Assert.Equal(0m, AConv.ToDecimal(Scalar("Select Sum(Debit - Credit) from Txns Where CaseID=@p0", order.ID)));
            Assert.Equal(20m, AConv.ToDecimal(Scalar("Select Sum(Credit) from Txns Where CaseID=@p0 and AccountID=@p1", order.ID, Accountant.accIncome.AccountID)));
            // The payment option's ID serves as the cash account's ID in the postings.
            Assert.Equal(order.NetTotal, AConv.ToDecimal(Scalar("Select Sum(Debit) from Txns Where CaseID=@p0 and AccountID=@p1", order.ID, cash.PaymentOptionID)));

            // The day close refuses open checks: the other tests' checks are closed first.
            Scalar("Update Cases Set Status=@p0 Where ArchiveID Is Null and Status=@p1", (int)CaseStatus.Closed, (int)CaseStatus.Opened);
            // Archives the business day up to now; afterwards the order must carry an archive ID.
            new Archive { BusinessDate = DateTime.Today }.ArchiveToNow(null);
            Assert.True(AConv.ToInt(Scalar("Select ArchiveID from Cases Where ID=@p0", order.ID)) > 0);
            // After the close, the cash balance must read the same with the false argument as
            // without it.
            Assert.Equal(Accountant.GetAccountBalance(cash.PaymentOptionID), Accountant.GetAccountBalance(cash.PaymentOptionID, false));
            // Assert.Throws needs the exact type, so the second close on the same date must throw
            // a plain Exception and not a subclass.
            Assert.Throws<Exception>(() => new Archive { BusinessDate = DateTime.Today }.ArchiveToNow(null));
        }
    }
}
