/*
 * Maps one employee's payment in a payroll run to a PayrollPayments row. It holds figures and
 * links to the payroll, employee, account and check, but computes none of them itself.
 */
using System;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;

namespace Dramelio.Financial.Payrolls
{
    /// <summary>
    /// What one employee was paid in one payroll run: the full net amount (OriginalValue), the
    /// amount paid (Value), its parts, and the account and check it was paid from.
    /// </summary>
    [Serializable]
    [XmlRoot("PayrollPayments")]
    [DBTable("PayrollPayments", new string[] { "PayrollPaymentID" }, "PayrollPaymentID", "FillPricekey", true)]
    public class PayrollPayment : TORVARABase
    {
        [DBField("PayrollPaymentID", SqlDbType.Int, false, false)]
        public virtual int PayrollPaymentID { get; protected set; }

        [DBField("PayrollID", SqlDbType.Int, false, false)]
        public virtual int PayrollID { get; set; }

        [DBField("EmployeeID", SqlDbType.Int, false, false)]
        public virtual int EmployeeID { get; set; }

        [DBField("Deduction", SqlDbType.Decimal, false, false)]
        public virtual decimal Deduction { get; set; }

        [DBField("Addition", SqlDbType.Decimal, false, false)]
        public virtual decimal Addition { get; set; }

        [DBField("Adjustment", SqlDbType.Decimal, false, false)]
        public virtual decimal Adjustment { get; set; }

        [DBField("OriginalValue", SqlDbType.Decimal, false, false)]
        public virtual decimal OriginalValue { get; set; }

        [DBField("Value", SqlDbType.Decimal, false, false)]
        public virtual decimal Value { get; set; }

        [DBField("PaymentDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime PaymentDate { get; set; }

        [DBField("PaymentAccount", SqlDbType.Int, true, false)]
        public virtual int PaymentAccount { get; set; }

        // The same CheckID key that Check and JournalEntry carry, linking this payment to the
        // check it was paid with.
        [DBField("CheckID", SqlDbType.Int, true, false)]
        public virtual int CheckID { get; set; }

        // Declared new, so it hides the inherited Fill; it adds nothing to it.
        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }

        // Passes null as the connection to the inherited Save(DataCon), which this class does not
        // override.
        public virtual int Save()
        {
            return Save(null);
        }
    }
}
