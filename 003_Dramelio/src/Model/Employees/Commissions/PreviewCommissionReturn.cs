/*
 * Totals one employee's commission values across all job cases in this collection.
 */
using Dramelio.Data;
using Dramelio.Interfaces;
using Dramelio.Order;
using Dramelio.Order.Expenses;

namespace Dramelio.Model.Employees.Commissions
{
    public class PreviewCommissionReturn : JobCaseCollection
    {
        public double GetEmpCom(int empID)
        {
            double theAmt = 0;
            foreach (Dramelio.Interfaces.IJobCase jc in this)
            {
                foreach (CaseCommission com in jc.Commissions)
                {
                    if (com.EmployeeID == empID)
                    {
                        // Every matching commission counts, so an employee listed twice on one
                        // case is added twice; no matches or an empty collection return 0.
                        theAmt += AConv.ToDouble(com.Value);
                    }
                }
            }

            return theAmt;
        }
    }
}
