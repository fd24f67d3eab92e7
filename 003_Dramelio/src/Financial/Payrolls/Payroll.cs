/*
 * Stores a company's payroll record: its name, pay frequency and status, plus its payroll items
 * and employees. Load reads one row and Fill maps it by column position. Save writes the record
 * and then any item and employee collections that have already been loaded, all on one connection.
 * ProceedPayroll saves the payroll and gives each employee a payment record. It links that
 * employee's unclaimed timesheets, commissions and check entries to the payment, and builds
 * journal lines in the shared TxnEntry, which it saves once at the end. GetAddition and
 * GetDeduction total the payroll items of one kind against an amount.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Xml.Serialization;
 

    using Dramelio.Common;
    using Dramelio.Companies;
    using Dramelio.Data;
    using Dramelio.Data.Attributes;
    using Dramelio.Data.Tools;
    using Dramelio.Financial.Accounts;
    using Dramelio.Financial.Txns;
    using Dramelio.Inventory;
    using Dramelio.Model.Employees;
    using Dramelio.Templates;





namespace Dramelio.Financial.Payrolls
{
    /// <summary>
    ///     Payroll object to manage any payroll of a company
    /// </summary>
    [Serializable]
    [XmlRoot("Payrolls")]
    [DBTable("Payrolls", new[] { "PayrollID" }, "PayrollID", "FillPricekey")]
    public class Payroll : CompanyBusinessObject
    {
        #region Constructors



        public Payroll()
        {
            // Each constructor sets the object type and a default Name before anything else; the
            // second then loads a stored row over these values.
            MyType = CompanyObjectType.Payroll;
            Name = "&60&a";
        }

        /// <param name="PayrollID"></param>
        public Payroll(int PayrollID)
        {
            MyType = CompanyObjectType.Payroll;
            Name = "&60&a";
            Load(PayrollID);
        }

        #endregion

        #region Private Members

        // The item, employee and journal-entry fields are created lazily by their properties, so a
        // null field means that part was never touched.
        private PayrollEmployeeCollection _Employees;
        private int _PayrollID;
        private PayRollItems _Items;
        private string _Name;
        private PayRollFrequencyType _Frequently;
        private ObjectStatus _Status;
        private JournalEntry _TxnEntry;

        #endregion

        #region Public Properties

        [DBField("PayrollID", SqlDbType.Int, false, false)]
        [System.ComponentModel.Browsable(false)]
        public virtual int PayrollID
        {
            get { return _PayrollID; }
            set { _PayrollID = value; }
        }


        public virtual PayrollEmployeeCollection Employees
        {
            get
            {
                // The first read builds the collection for this payroll and loads it at once, so
                // later reads reuse the same loaded list.
                if (_Employees == null)
                {
                    _Employees = new PayrollEmployeeCollection(this);
                    _Employees.Load();
                }
                return _Employees;
            }
            protected set { _Employees = value; }
        }

        [DBField("Name", SqlDbType.NVarChar, false, false)]
        public virtual string Name
        {
            get { return _Name; }
            set { _Name = value; }
        }

        [DBField("Frequently", SqlDbType.Int, false, false)]
        public virtual PayRollFrequencyType Frequently
        {
            get { return _Frequently; }
            set { _Frequently = value; }
        }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual ObjectStatus Status
        {
            get { return _Status; }
            set { _Status = value; }
        }

        public virtual PayRollItems Items
        {
            // The items are built from PayrollID at first read; on a payroll not yet saved that is
            // 0, which Save corrects by setting ParentPayrollID before saving them.
            get { return _Items ?? (_Items = new PayRollItems(PayrollID)); }
            protected set { _Items = value; }
        }

        public virtual JournalEntry TxnEntry
        {
            // A single journal entry is kept per instance, so every UpdateTxn call through the
            // short overload adds to or edits this same entry.
            get { return _TxnEntry ?? (_TxnEntry = new JournalEntry()); }
            protected set { _TxnEntry = value; }
        }

        #endregion

        #region Other Methodes

        public virtual List<ItemObject> GetPayrollSheet()
        {
            EmployeeCollection l = EmployeeCollection.GetUsers(true);
            foreach (Employee emp in l)
            {
            }
            return null;
        }


        public virtual decimal GetDeduction(decimal Total)
        {
            // Only Deduction items are summed. Add and Fixed add the factor as it is, Precentage
            // adds factor × Total / 100 (factor 5 on 2000 adds 100), and Divided adds Total /
            // factor (2000 / 4 adds 500). A Divided factor of 0 throws DivideByZeroException. Item
            // types not listed add nothing, and with no items the result is 0.
            decimal total = 0;
            foreach (PayrollItem i in Items)
            {
                if (i.ItemType == PayrollItemType.Deduction)
                    switch (i.FactorType)
                    {
                        case CalculationType.Add:
                            total += i.Factor;
                            break;
                        case CalculationType.Subtract:
                            total += Total - i.Factor;
                            break;
                        case CalculationType.Fixed:
                            total += i.Factor;
                            break;
                        case CalculationType.Precentage:
                            total += (i.Factor * Total) / 100;
                            break;
                        case CalculationType.Divided:
                            total += Total / i.Factor;
                            break;
                    }
            }
            return total;
        }

        public virtual decimal GetAddition(decimal Total)
        {
            // The same rules as GetDeduction, applied to Addition items only; with 10 percent and
            // Divided by 8 on 800, the result is 80 + 100 = 180.
            decimal total = 0;
            foreach (PayrollItem i in Items)
            {
                if (i.ItemType == PayrollItemType.Addition)
                    switch (i.FactorType)
                    {
                        case CalculationType.Add:
                            total += i.Factor;
                            break;
                        case CalculationType.Subtract:
                            total += Total - i.Factor;
                            break;
                        case CalculationType.Fixed:
                            total += i.Factor;
                            break;
                        case CalculationType.Precentage:
                            total += (i.Factor * Total) / 100;
                            break;
                        case CalculationType.Divided:
                            total += Total / i.Factor;
                            break;
                    }
            }
            return total;
        }

        /// <summary>
        /// load payroll from database
        /// </summary>
        /// <returns></returns>
        public virtual bool Load(int PayrollID)
        {
            // Fill is called for every row read, so if several rows came back the last one would
            // win. With no rows the fields keep their earlier values, yet true is still returned.
            using (
                IDataReader reader = DbTools.ExecuteReader(" Select * from Payrolls where PayrollID=" + PayrollID, null,
                                                           DataCon.ConnectionString))
            {
                while (reader.Read())
                    Fill(reader);
            }
            return true;
        }

        /// <summary>
        /// Save it to database
        /// </summary>
        /// <returns></returns>
        public virtual bool Save()
        {
            return Save(null);
        }

        /// <summary>
        /// Save it to database
        /// </summary>
        /// <param name="dcon"></param>
        /// <returns></returns>
        public virtual bool Save(DataCon dcon)
        {
            // external records whether the caller owns the connection. Only a connection opened
            // here is committed and closed here; a caller's connection is left open for its own
            // commit.
            bool external = true;
            // Captured before base.Save so it reflects whether the payroll was new when Save
            // began.
            bool inserting = PayrollID == 0;
            if (dcon == null)
            {
                dcon = new DataCon(DataCon.ConnectionString);
                external = false;
            }
            try
            {
                base.Save(dcon);
                // The private fields are checked rather than the properties, so saving never
                // triggers a load or creates empty collections.
                if (_Items != null)
                {
                    _Items.ParentPayrollID = PayrollID;
                    _Items.Save(dcon);
                }
                if (_Employees != null)
                {
                    _Employees.Save(dcon);
                }

                if (!external)
                    dcon.Commit();
            }
            catch (Exception ex)
            {
                // The rollback runs on the connection even when the caller owns it, and the
                // exception is rethrown unchanged.
                dcon.RollBack();
                throw;
            }
            finally
            {
                if (!external)
                    dcon.Close();
            }
            // A new payroll takes the employees, once it is stored.
            if (inserting && !external)
                PayRollCollection.SetEmployees(PayrollID);

            return true;
        }


        private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, int VariantID, GADocumentType type)
        {
            return UpdateTxn(accountID, creditAmount, debitAmount, TxnEntry, VariantID, type);
        }

        private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, JournalEntry jEntry, int VariantID, GADocumentType type)
        {
            // With neither an account nor a variant there is nothing to match or post, so null is
            // returned and the entry is unchanged.
            if (accountID == 0 & VariantID == 0)
                return null;
            Txn txn = null;
            // A positive VariantID is the key used to find an existing line; otherwise the first
            // line for the account is used.
            if (VariantID > 0)
                txn = jEntry.TxnList.GetTxnByVariantID(VariantID);
            else
                txn = jEntry.GetTxn(accountID);

            if (txn == null)
            {
                // A new line takes the credit when it is positive, else the debit when that is
                // positive; a credit of 5 with a debit of 3 adds only the credit line.
                if (creditAmount > 0)
                {
                    return jEntry.AddCreditTxn(accountID, creditAmount, type, VariantID);
                }
                if (debitAmount > 0)
                {
                    return jEntry.AddDebitTxn(accountID, debitAmount, type, VariantID);
                }
                // With no positive amount a zero debit line is still added and then deleted
                // through this payroll's DBContext, and that deleted line is returned.
                txn = jEntry.AddDebitTxn(accountID, 0, type, VariantID);
                txn.Delete(this.DBContext);
                return txn;
            }
            // An existing line keeps only one side: setting the credit clears the debit and the
            // other way round, and two non-positive amounts clear both.
            if (creditAmount > 0)
            {
                txn.Credit = creditAmount;
                txn.Debit = 0;
            }
            else if (debitAmount > 0)
            {
                txn.Debit = debitAmount;
                txn.Credit = 0;
            }
            else
            {
                txn.Debit = 0;
                txn.Credit = 0;
            }
            txn.VariantID = VariantID;




            return txn;
        }



        // This overload works on the child lines of a Txn. Unlike the journal-entry version, it
        // leaves the other side untouched when it sets one amount. It also adds a zero line
        // without deleting it, and it stamps the document type on the line it returns.
        private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, Txn jEntry, int VariantID, GADocumentType type)
        {
            if (accountID == 0 & VariantID == 0)
                return null;
            Txn txn = null;
            if (VariantID > 0)
                txn = jEntry.Childrens.GetTxnByVariantID(VariantID);
            else
                txn = jEntry.Childrens.GetTxn(accountID);
            if (txn == null)
            {
                if (creditAmount > 0)
                {
                    return jEntry.AddCreditTxn(accountID, creditAmount, type, VariantID);
                }
                if (debitAmount > 0)
                {
                    return jEntry.AddDebitTxn(accountID, debitAmount, type, VariantID);
                }
                return jEntry.AddDebitTxn(accountID, 0, type, VariantID);
            }
            if (creditAmount > 0)
            {
                txn.Credit = creditAmount;
            }
            else if (debitAmount > 0)
            {
                txn.Debit = debitAmount;
            }
            else
            {
                txn.Debit = 0;
                txn.Credit = 0;
            }
            txn.DocumentType = type;
            txn.VariantID = VariantID;
            return txn;
        }

        public virtual void ProceedPayroll(DataCon dcon)
        {
            bool external = true;
            // As in Save, a connection opened here is committed and closed here, while a caller's
            // connection is only used.
            if (dcon == null)
            {
                dcon = new DataCon(DataCon.ConnectionString);
                external = false;
            }
            try
            {
                // Saving first on the same connection ensures the payroll and its collections are
                // written before payments refer to them. A rollback then undoes both together.
                Save(dcon);
                // An agency's lines are one per payroll, so they hold the items of all the
                // employees of the run.
                decimal additions = Employees.Sum(e => e.Additions),
                        deductions = Employees.Sum(e => e.Deductions);
                foreach (PayRollEmployee emp in Employees)
                {
                    // Each employee is bound to this run's connection before GetPaymentItem, so
                    // its work joins the same transaction.
                    emp.DBContext = dcon;
                    PayrollPayment payment = emp.GetPaymentItem();
                    payment.Save(dcon);
                    // Only rows still holding a null PayrollPaymentID are claimed, so rows already
                    // paid in an earlier run are left with their payment.
                    dcon.ExecuteNonQuery(
                        "Update EmployeesTimeSheet Set  PayrollPaymentID=" + payment.PayrollPaymentID +
                        " where   PayrollPaymentID Is Null and  EmployeeID=" + emp.EmployeeID);

                    dcon.ExecuteNonQuery(
                        "Update CaseCommissions Set PayrollPaymentID=" + payment.PayrollPaymentID +
                        " where  PayrollPaymentID Is Null and  EmployeeID=" + emp.EmployeeID);
                    // The employee checks (pay-outs) counted in ExpenseTotal are claimed the same way.
                    DbTools.ExecuteNonQuery("Update TxnEntries Set PayrollPaymentID=@PaymentID where PayrollPaymentID Is Null and EntryID In (Select EntryID from Txns where AccountID=@ID and DocumentType=@Type)", DataCon.ConnectionString,
                        new IDataParameter[] { new SqlParameter("PaymentID", payment.PayrollPaymentID), new SqlParameter("ID", emp.EmployeeID), new SqlParameter("Type", (int)GADocumentType.EmployeeCheck) }, dcon);

                    // empAdj stays 0 for a pay of zero or more. A pay of -150 gives empAdj 150,
                    // and the employee's Adjustment grows by 150.
                    decimal empOrg = 0,
                            empAdj = 0;
                    empOrg = emp.PaymentAmount;
                    empAdj = 0;
                    if (emp.PaymentAmount < 0)
                    {
                        empAdj = emp.PaymentAmount * -1;
                        emp.Adjustment = emp.Adjustment + empAdj;
                    }
                  
                    // Variant IDs are built by appending a digit to the ID as text: employee 42
                    // gets 421 to 426, and agency 7 gets 75 to 78. A line posted again in the
                    // same run (an agency's, once per employee) is therefore updated, not added twice.
                    UpdateTxn(emp.EmployeeID, emp.PaymentAmount, 0, AConv.ToInt(emp.EmployeeID + "1"), GADocumentType.PayrollPayCheck);
                    // The pay is credited to the employee and debited to payroll liabilities. A
                    // pay that is not positive writes zero on both sides of these lines.
                    UpdateTxn(Accountant.accPayrollLiablitlites.AccountID, 0, emp.PaymentAmount, AConv.ToInt(emp.EmployeeID + "2"), GADocumentType.PayrollPayCheck);
                    // Pay in cash leaves the cash account picked for it (a check posts its own
                    // entry when it is made).
                    if (!emp.PayByCheck && emp.PaymentAccountID != 0)
                    {
                        UpdateTxn(emp.PaymentAccountID, emp.PaymentAmount, 0, AConv.ToInt(emp.EmployeeID + "5"), GADocumentType.PayrollPayCheck);
                        UpdateTxn(emp.EmployeeID, 0, emp.PaymentAmount, AConv.ToInt(emp.EmployeeID + "6"), GADocumentType.PayrollPayCheck);
                    }

                    // The pay above already holds the adjustment; only the part of a negative pay
                    // carried into it is posted here: it debits the employee and credits payroll
                    // liabilities, and with none the lines are zero.
                    UpdateTxn(emp.EmployeeID, 0,empAdj, AConv.ToInt(emp.EmployeeID + "3"), GADocumentType.PayrollPayCheck);
                    UpdateTxn(Accountant.accPayrollLiablitlites.AccountID, empAdj, 0, AConv.ToInt(emp.EmployeeID + "4"), GADocumentType.PayrollPayCheck);
                       
                    // Each item posts the run-wide totals, not a share for this employee, so the
                    // agency lines end up holding the same sums however many employees there are.
                    // Two items of one type with the same AgencyID share one variant and so one
                    // line.
                    foreach (PayrollItem item in Items)
                    {
                        if (item.ItemType == PayrollItemType.Addition)
                        {
                            UpdateTxn(item.AgencyID, 0, additions, AConv.ToInt(item.AgencyID + "5"), GADocumentType.PayrollPayCheck);
                            UpdateTxn(Accountant.accPayrollLiablitlites.AccountID, 0, additions, AConv.ToInt(item.AgencyID + "6"), GADocumentType.PayrollPayCheck);
                        }
                        else if (item.ItemType == PayrollItemType.Deduction)
                        {
                            UpdateTxn(item.AgencyID, 0, deductions, AConv.ToInt(item.AgencyID + "7"), GADocumentType.PayrollPayCheck);
                            UpdateTxn(Accountant.accPayrollLiablitlites.AccountID, deductions, 0, AConv.ToInt(item.AgencyID + "8"), GADocumentType.PayrollPayCheck);
                        }
                    }
                }
                // The journal entry collected across all employees is saved once, after the loop,
                // on the same connection as the payments.
                TxnEntry.DBContext = dcon;
                TxnEntry.Save();
                if (!external)
                    dcon.Commit();

            }
            catch (Exception ex)
            {
                dcon.RollBack();
                // After the rollback, each employee's CheckID is reset to 0 so no employee keeps a
                // reference to a check from the failed run.
                foreach (var e in Employees)
                    e.CheckID = 0;
                throw;
            }
            finally
            {
                if (!external)
                    dcon.Close();
            }
        }

        public virtual void Fill(IDataReader reader)
        {
            // Columns are read by position, 0 to 3 as ID, frequency, name and status, so the
            // Payrolls table must keep that column order for Select *. MarkClean then flags the
            // freshly read values as unchanged.
            PayrollID = reader.GetInt32(0);
            Frequently = (PayRollFrequencyType)reader.GetInt32(1);
            Name = reader.GetString(2);
            Status = (ObjectStatus)reader.GetInt32(3);
            MarkClean();
        }
        #endregion


    }
}
