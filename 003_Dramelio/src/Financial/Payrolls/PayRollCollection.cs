using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;

using Dramelio.Model.Employees;

namespace Dramelio.Financial.Payrolls
{
    public class PayRollCollection : List<Payroll>
    {
        /// <summary>
        /// Inserts only when the employee has no PayRollEmployees row yet. If they already belong
        /// to any payroll, PayrollID is ignored and the existing row stays as it is.
        /// </summary>
        public static void SetEmployee(Int32 EmployeeID, Int32 PayrollID)
        {
            Object existingEmployeeID = DbTools.ExecuteScaller("Select EmployeeID from Payrollemployees where EmployeeID=" + EmployeeID, null, DataCon.ConnectionString);
            if (AConv.IsDBNull(existingEmployeeID) || existingEmployeeID == null)
            {
                DbTools.ExecuteNonQuery("Insert Into PayRollEmployees (EmployeeID , PayRollID ) Values(" + EmployeeID + "," + PayrollID + ")", DataCon.ConnectionString);
            }
        }

        public static void RemoveEmployee(Int32 EmployeeID, Int32 PayrollID)
        {
            DbTools.ExecuteNonQuery("Delete From PayRollEmployees Where EmployeeID = " + EmployeeID + " and PayRollID =" + PayrollID, DataCon.ConnectionString);
        }

        public static Int32 GetEmployeePayroll(Int32 EmployeeID)
        {
            // Returns 0 if the employee has no payroll row, or if the value is DBNull.
            Object payrollID = DbTools.ExecuteScaller("Select PayrollID from Payrollemployees where EmployeeID=" + EmployeeID, null, DataCon.ConnectionString);
            if (payrollID == null || AConv.IsDBNull(payrollID))
            {
                return 0;
            }
            return Convert.ToInt32(payrollID);
        }


        public static PayRollCollection GetPayrolls()
        {
            PayRollCollection col = new PayRollCollection();
            col.Load("");
            return col;
        }

        public void Load(String Condition)
        {
            string sql = "Select * from Payrolls ";

            if (!String.IsNullOrEmpty(Condition))
            {
                // The match ignores case and needs a trailing space. Input with no "where " gets
                // the keyword prepended. Otherwise it is appended as given, so it must supply its
                // own leading space.
                if (Condition.ToLower().IndexOf("where ") == -1) {
                    sql += " where " + Condition;
                } else {
                    sql += Condition;
                }
            }

            using (IDataReader rdr = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    Payroll Item = new Payroll();
                    Item.Fill(rdr);
                    this.Add(Item);
                }
            }

            // The default payroll is only created on an unfiltered load that returns nothing, so a
            // filter that matches no rows never creates one. The new payroll is listed at once.
            if (String.IsNullOrEmpty(Condition) && this.Count == 0)
            {
                this.Add(CreateDefaults());
            }
        }

        private static Payroll CreateDefaults()
        {
            Payroll payroll = new Payroll();
            payroll.Name = "Default Payroll";
            payroll.Frequently = PayRollFrequencyType.Weekly;
            payroll.Status = ObjectStatus.Active;
            // Saving a new payroll gives it the employees (SetEmployees).
            payroll.Save();
            return payroll;
        }

        /// <summary>
        /// Puts every employee into a new payroll, also those another payroll holds; its pay run
        /// can leave an employee out.
        /// </summary>
        public static void SetEmployees(Int32 PayrollID)
        {
            EmployeeCollection col = new EmployeeCollection();
            col.Load("");
            foreach (Employee e in col)
            {
                DbTools.ExecuteNonQuery("Insert Into PayRollEmployees (EmployeeID, PayRollID) Values (@EmployeeID, @PayrollID)", DataCon.ConnectionString,
                    new IDataParameter[] { new SqlParameter("EmployeeID", e.ID), new SqlParameter("PayrollID", PayrollID) });
            }
        }
    }
}
