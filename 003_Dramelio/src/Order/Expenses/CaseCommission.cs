using System;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data.Attributes;

namespace Dramelio.Order.Expenses
{
    /// <summary>
    /// What an employee earns on a case by one commission rule (table CaseCommissions). The row's
    /// PayrollPaymentID stays NULL until a payroll pays it (Payroll.cs), so it is not written here.
    /// </summary>
    [Serializable]
    [XmlRoot("CaseCommissions")]
    [DBTable("CaseCommissions", new string[] { "CaseCommissionID" }, "CaseCommissionID")]
    public class CaseCommission : TORVARABase
    {
        [DBField("CaseCommissionID", SqlDbType.Int, false)]
        public virtual int CaseCommissionID { get; set; }

        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; set; }

        [DBField("EmployeeID", SqlDbType.Int, false)]
        public virtual int EmployeeID { get; set; }

        [DBField("EmployeeCommissionID", SqlDbType.Int, false)]
        public virtual int EmployeeCommissionID { get; set; }

        [DBField("Value", SqlDbType.Decimal, false)]
        public virtual decimal Value { get; set; }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }
    }
}
