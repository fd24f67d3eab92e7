/*
 * Models one employee's line in a payroll. It gathers unpaid timesheet hours, unpaid case
 * commissions and expenses already paid from the database, then combines them with the employee's
 * hourly rate and the parent payroll's additions and deductions into the amount to pay. Most
 * figures are computed on first read and cached in fields that start at -1, so they reflect the
 * database as it was at that first read. TotalAmount feeds PaymentAmount, which can be lowered but
 * not raised. GetPaymentItem then copies these figures into a PayrollPayment and, for check
 * payments, creates the check first, while PayrollEmployeeCollection loads and saves the lines of
 * one payroll and binds each line to it.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;
using Dramelio.Financial.Checks;
using Dramelio.Model.Employees;
using System.ComponentModel;
using Dramelio.Data.Attributes;
using System.Xml.Serialization;




namespace Dramelio.Financial.Payrolls
{
    [Serializable]
    [XmlRoot("PayRollEmployees")]
    [DBTable("PayRollEmployees", new string[]{"PayRollEmployeeID"},"PayRollEmployeeID","FillPricekey" )]
    public class PayRollEmployee :TORVARABase
    {
        // Needed by Additions and Deductions; it stays null when the parameterless constructor is
        // used, so reading those properties then throws a NullReferenceException.
        private Payroll ParentPayroll;
        // Raw adjustment as entered; the Adjustment getter subtracts ExpenseTotal from it on every
        // read.
        private decimal _Adjustment;
        // -1 marks a figure not computed yet; once computed it is kept for the life of the object,
        // and none of these caches is reset when EmployeeID changes.
        private decimal _Additions = -1;
        private decimal _Commissions = -1;
        private decimal _Deductions = -1;
        private decimal _ExpenseTotal = -1; 
        private decimal _HourTotal = -1;
        private Check _Check;
        private int _CheckID;
        private Employee _Employee;
        private string _EmployeeName;
        private bool _PayByCheck;
        private int _PaymentAccountID;
        private string _PaymentAccountName;
        private decimal _PaymentAmount;
        private int _PayrRollEmployeeID;
        private int _EmployeeID;
        private int _PayrollID;
        
        public PayRollEmployee()
        {
            // -1 makes PaymentAmount follow TotalAmount until a value is set.
            _PaymentAmount = -1;
        }
        public PayRollEmployee(Payroll Parent)
        {
            ParentPayroll = Parent;
            _PaymentAmount = -1;
        }

        [DBField("PayRollEmployeeID", SqlDbType.Int, false,false)]
        public virtual int PayrRollEmployeeID
        {
            get
            {
                return _PayrRollEmployeeID;
            }
            set
            {
                _PayrRollEmployeeID = value;
            }
        }
        [Browsable(false)]
        [DBField("EmployeeID", SqlDbType.Int, false, false)]
        public virtual int EmployeeID
        {
            get
            {
                return _EmployeeID;
            }
            set
            {
                _EmployeeID = value;
            }
        }
        [DBField("PayrollID", SqlDbType.Int, false,false)]
        [Browsable(false)]
        public virtual int PayrollID
        {
            get
            {
                return _PayrollID;
            }
            set
            {
                _PayrollID = value;
            }
        }

        public virtual string EmployeeName
        {
            get
            {
                // Checked first so that an unbound line fails with a clear message before any
                // query runs.
                if (EmployeeID == 0) 
                    throw new Exception("The Employee ID is not set for the payroll item ");

                // Fetched once and cached; a later change to EmployeeID does not refresh it.
                if (_EmployeeName == null)
                    _EmployeeName = (string)DbTools.ExecuteScaller("Select Name From Employees Where ID=" + EmployeeID, null, DataCon.ConnectionString);
                return _EmployeeName; 
            }
        }

        public virtual decimal PaymentAmount
        {
            get
            {
                // The first read fixes the current TotalAmount; only the Adjustment setter clears
                // it back to -1.
                if (_PaymentAmount == -1)
                {
                    _PaymentAmount = TotalAmount;
                }
                return _PaymentAmount;
            }
            set
            {
                // Only an upper bound is enforced, e.g. with TotalAmount 680 the value 700 is
                // rejected and 500 is accepted; no lower bound is checked.
                if (value > TotalAmount) 
                    throw new Exception("The payment amount is greater then total amount ");

                _PaymentAmount = value;
                
            }
        }

        public virtual string PaymentAccountName
        {
            get
            {
                // Cached name; the PaymentAccountID setter clears it when the account changes.
                if (_PaymentAccountName != null) return _PaymentAccountName;
                if (PaymentAccountID == 0) 
                    throw new Exception("There is no paymentaccount id defiended");

                _PaymentAccountName = Accountant.GetAccountName(PaymentAccountID);
                return _PaymentAccountName;
            }
        }
        public virtual bool PayByCheck
        {
            get
            { 
                return _PayByCheck; 
            }
            set 
            { 
                _PayByCheck = value; 
            }
        }
        public virtual string PaymentMethod
        {
            get
            {
                if (PayByCheck) return "Pay Check";
                return "Cash";
            }
        }

        [Browsable(false)]
        public virtual int CheckID
        {
            get { return _CheckID; }
            set
            {
                // Setting the same ID keeps the loaded check; a new ID drops it so PayCheck
                // reloads from that ID.
                if (_CheckID == value) return;
                _CheckID = value;
                _Check = null;
            }
        }


        /// <summary>
        ///  Returns the expense total that was already paid to the employee
        /// </summary>
        public virtual decimal ExpenseTotal
        {
            get
            {
                if (_ExpenseTotal != -1)
                {
                    return _ExpenseTotal;
                }
                else
                {
                    bool OpenConnection = true;
                    // Reuses the object's shared connection when one is set; otherwise it opens a
                    // private one, which the finally block closes.
                    if (DBContext == null)
                    {
                        DBContext = new DataCon(DataCon.ConnectionString);
                        OpenConnection = false;
                    }
                    try
                    {
                        // Sums debits posted to the employee's account on employee-check documents
                        // whose entries are not yet tied to a payroll payment.
                        DBContext.CommandText = "Select Sum(debit) from Txns Inner Join TxnEntries TE On Txns.EntryID = Te.EntryID And Te.PayrollPaymentID Is Null ANd Txns.AccountID=" + EmployeeID + " and Txns.DocumentType=" + (int)GADocumentType.EmployeeCheck;
                        object _Sum = DBContext.ExecuteScalar();
                        // An empty sum comes back as NULL, which becomes 0.
                        if (_Sum != null && AConv.IsDBNull(_Sum) != true)
                        {
                            _ExpenseTotal = (decimal)_Sum;
                        }
                        else
                        {
                            _ExpenseTotal = 0;
                        }
                    }
                    finally
                    {
                        if (OpenConnection == false)
                        {
                            DBContext.Close();
                        }
                    }
                        // Round-trips through the "#0.0#" format to keep at most two decimals,
                        // e.g. 12.3 stays 12.3 and 0 becomes "0.0" and then 0.
                        _ExpenseTotal = AConv.ToDecimal(_ExpenseTotal.ToString("#0.0#"));

                    return _ExpenseTotal;
                }
            }
        }

        public virtual decimal? HourRate
        {
            get
            {
                if (EmployeeID == 0) throw new Exception("Employee ID is not set for the payroll ");
                // Nullable: when the employee has no hourly rate, the product HourRate * HourTotal
                // in Amount is null.
                return Employee.HourlyRate;

            }
        }


        public virtual decimal Adjustment
        {
            // Expenses already paid reduce the adjustment, e.g. an entered 30 with ExpenseTotal 20
            // gives 10.
            get { return _Adjustment - ExpenseTotal; }
            // The payment follows the new total until it is set.
            set { _Adjustment = value; _PaymentAmount = -1; }
        }

        public virtual decimal HourTotal
        {
            get
            {
                if (_HourTotal != -1)
                {
                    return _HourTotal;
                }
                else
                {
                    // Counts only timesheet hours not yet tied to a payroll payment; a NULL sum
                    // becomes 0.
                    object _Sum = DbTools.ExecuteScaller("Select Sum(TotalHours) from EmployeesTimeSheet where PayrollPaymentID Is Null and EmployeeID=" + EmployeeID, null, DataCon.ConnectionString);
                    if (AConv.IsDBNull(_Sum)) _Sum = 0;

                     _HourTotal = AConv.ToDecimal(_Sum, 2m );
                    return _HourTotal;
                }
            }
        }
        public virtual int PaymentAccountID
        {
            get
            {
                return _PaymentAccountID;
            }
            set
            {
                // An unchanged ID keeps the cached name; a different ID clears it so
                // PaymentAccountName looks it up again.
                if (value == _PaymentAccountID) return;
                _PaymentAccountName = null;
                _PaymentAccountID = value;
            }
        }
        public virtual Check PayCheck
        {
            get
            {
                // A check exists only after CreatePayCheck runs or a CheckID is assigned.
                if (_CheckID == 0) throw new Exception("The Payment is not set to be with a pay check");
                if (_Check == null)
                    _Check = new Check(CheckID);
                return _Check;
            }
            protected set { _Check = value; }
        }

        public virtual decimal Additions
        {
            get
            {
                if (_Additions == -1)
                { _Additions = AConv.ToDecimal(ParentPayroll.GetAddition(Amount).ToString("##.##")); }
                return _Additions;
            }
        }


        public virtual decimal Deductions
        {
            get
            {
                if (_Deductions == -1)
                { _Deductions = AConv.ToDecimal(AConv.ToDecimal(ParentPayroll.GetDeduction(Amount)).ToString("##.##")); }
                return _Deductions;
            }
        }
        public virtual decimal Comissions
        {
            get
            {
                if (_Commissions != -1) 
                {
                    return _Commissions;
                }
                else
                {
                    // Counts only commissions not yet tied to a payroll payment.
                    object _Sum = DbTools.ExecuteScaller("Select Sum(Value) from CaseCommissions Where EmployeeID=" + EmployeeID +
                            " and PayrollPaymentID Is Null ", null, DataCon.ConnectionString);
                     if (AConv.IsDBNull(_Sum)) _Sum = 0;
                     
                     // decimal.Round with two places uses banker's rounding, e.g. 10.125 becomes
                     // 10.12.
                     _Commissions = decimal.Round(AConv.ToDecimal(_Sum),2);
                    return _Commissions;
                }
            }
        }

        public virtual decimal Amount
        {
            get
            {
                // Gross pay is rate times unpaid hours plus unpaid commissions, e.g. 20 × 30 + 100
                // = 700, passed through AConv.ToDecimal.
                decimal value = AConv.ToDecimal(HourRate * HourTotal + Comissions, 0, 2);
                return value;
            }
        }

        public virtual decimal TotalAmount
        {
            get
            {
                 // Net of payroll items and the adjustment. For example, 700 − 50 deductions + 20
                 // additions + 10 adjustment = 680. ExpenseTotal is not subtracted here; it affects
                 // Adjustment only.
                 decimal value = AConv.ToDecimal(Amount - Deductions + Additions + Adjustment, 0, 2);
                return value;
            }
        }

        public virtual Employee Employee
        {
            get
            {
                // Loaded once from EmployeeID and not reloaded if EmployeeID changes.
                if (_Employee == null)
                    _Employee = new Employee(EmployeeID, true);
                return _Employee;
            }
            protected set { _Employee = value; }
        }

        public virtual void CreatePayCheck(DateTime DueDate,DateTime expireDate,  DataCon dcn)
        {
            // Prevents a second check from being issued for the same line.
            if (CheckID != 0) throw new Exception("The payroll item already have a check");
            // The check is written for PaymentAmount, the amount paid, which may be less than TotalAmount.
            Check Chk = CheckCollection.CreateCheck(PaymentAccountID, EmployeeID, PaymentAmount, CheckType.PayrollPayCheck, EmployeeName, DueDate, expireDate, dcn);
            // Assigning through the CheckID setter also drops any cached Check object.
            CheckID = Chk.CheckID;
        }
        public virtual void UpdateCheck(int FromAccount, DateTime DueDate, DateTime expireDate)
        {
            if (CheckID == 0) throw new Exception("The payroll item does not have a check");
            // Only the value is refreshed from PaymentAmount. The account and date arguments are not
            // applied.
            PayCheck.Value =PaymentAmount;
            PayCheck.Save();
        }


        // OriginalValue keeps TotalAmount while Value keeps PaymentAmount, so the payment records
        // both the computed and the paid figure.
        protected internal virtual PayrollPayment GetPaymentItem()
        {
            PayrollPayment pym = new PayrollPayment();
            pym.PayrollID= PayrollID;
            pym.EmployeeID =EmployeeID;
            pym.Deduction = Deductions;
            pym.Addition = Additions;
            pym.Adjustment = Adjustment;
            pym.OriginalValue = TotalAmount;
            pym.Value = PaymentAmount;
            pym.PaymentDate = DateTime.Today;
            pym.PaymentAccount = PaymentAccountID;
            // For check payments the check is created on the object's DBContext before CheckID is
            // copied, so the payment carries the new check's ID; if a check already exists,
            // CreatePayCheck throws.
            if (PayByCheck) CreatePayCheck(DateTime.Today, DateTime.MinValue, DBContext);

            pym.CheckID = CheckID;
            return pym;
        }

        public virtual new bool Load(int PayRollEmployeeID)
        {
            // Passes a WHERE condition on the row ID to the base loader.
            return base.Load(" PayRollemployeeid=" + PayRollEmployeeID);
        }
        
        public virtual new bool Save()
        {
            return Save(null);
        }
        public virtual new bool Save(DataCon dcon)
        {
            // created ends up true when the caller supplied the connection; the caller then owns
            // commit and close.
            bool created = true;
            if (dcon == null)
            {
                dcon = new DataCon(DataCon.ConnectionString);
                created = false;
            }
            try
            {
                try
                {
                    base.Save(dcon);
                    if (created == false) dcon.Commit();
                }
                catch (Exception)
                {
                    // Any failure rolls back, including on a caller-supplied connection, and then
                    // rethrows.
                    dcon.RollBack();
                    throw;
                }
            }
            finally
            {
                if (created == false)
                {
                    dcon.Close();
                }
            }
            return true;
        }

        

        public virtual void Fill(IDataReader reader)
        {
            // Columns are read by position, so the query must return ID, EmployeeID and PayrollID
            // in that order.
            PayrRollEmployeeID = reader.GetInt32(0);
            EmployeeID = reader.GetInt32(1);
            PayrollID = reader.GetInt32(2);
            MarkClean();
        }
    }

    /// <summary>
    /// Every line it loads gets the same parent payroll, so Additions and Deductions can reach it.
    /// </summary>
    public class PayrollEmployeeCollection : List<PayRollEmployee>
    {
        private readonly Payroll parentPayRoll;
        public PayrollEmployeeCollection(Payroll Parent)
        {
            parentPayRoll = Parent;
        }
        public void Load()
        {

            // Rows are appended to whatever the list already holds; the list is not cleared first.
            using (IDataReader reader = DbTools.ExecuteReader("Select * from PayrollEmployees where PayrollID=" + parentPayRoll.PayrollID, null, DataCon.ConnectionString))
            {
                 while (reader.Read())
				{
					PayRollEmployee Itm = new PayRollEmployee(parentPayRoll);
                    Itm.Fill(reader);
					Add(Itm);
				}
            }
        }

        public void Save(DataCon Dcon)
        {
            bool OpenConnection = true;
            if (Dcon == null) 
            {
                Dcon = new DataCon(DataCon.ConnectionString);
                OpenConnection = false;
            }
             
            try
            {
            
                foreach(PayRollEmployee item in this )
                {
                    // Each line takes the parent's current PayrollID before saving, so lines
                    // follow the payroll's ID even when it was assigned after they were added.
                    item.PayrollID = parentPayRoll.PayrollID;
                    // Lines receive a non-null connection, so none commits on its own, and the
                    // whole set is committed or rolled back together here.
                    item.Save(Dcon);
                }
            
                if (OpenConnection == false) Dcon.Commit();  
            }
            catch (Exception)
            {
                Dcon.RollBack();
                throw;
            }
            finally
            {
                if (OpenConnection == false)
                {
                    Dcon.Close();
                }
            }
        }
    }

}
