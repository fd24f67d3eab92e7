/*
 * Loads the payments of one payroll from the PayrollPayments table into this list, optionally
 * within a payment date range, building each item from a reader row.
 */
using System.Data.SqlClient;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System;
using System.Collections.Generic;
using System.Linq;
namespace Dramelio.Financial.Payrolls
{
    public class PayrollPaymentCollection : List<PayrollPayment>
    {
        public void Load(int PayrollID, DateTime FromDate, DateTime ToDate)
        {
            string Query = "Select * from PayrollPayments where PayrollID=" + PayrollID;
            SqlParameter[] pars = new SqlParameter[] {};
            // The date range applies only when both dates are set; if either is DateTime.MinValue,
            // every payment of the payroll is loaded.
            if (FromDate != DateTime.MinValue && ToDate != DateTime.MinValue)
            {
                Query += "  and PaymentDate Between @FromDate And @ToDate ";
                pars = new[]
                           {
                               new SqlParameter("FromDate", FromDate), new SqlParameter("Todate", ToDate)
                           };
            }
            // Clearing first makes a repeated Load replace the list's contents rather than append
            // to them.
            this.Clear();
            using (var rows = DbTools.ExecuteReader(Query, pars, DataCon.ConnectionString))
                while (rows.Read())
                {
                    var pay=new PayrollPayment();
                    pay.Fill(rows);
                    Add(pay);
                }
        }
    }
}
