/*
 * Extension methods that let any IBaseAccount save itself, list its transactions, adjust its
 * balance and read balance, credit and debit figures. Transaction lookups go through a saved
 * Report fetched from ReportCollection, run over a date range with a list of SqlParameter filters.
 * The account's own AccountID is added as a filter unless the caller already supplied one. Each
 * returned row's Balance column is then rewritten as a running total of Debit minus Credit.
 * Balance, credit, debit and adjustment calls pass the wrapped Account's AccountID to the static
 * Accountant.
 */
using Dramelio.Data;
using Dramelio.Financial;
using Dramelio.Financial.Accounts;
using Dramelio.Reminders;
using Dramelio.Reports;
using System;
using System.Collections;

using System.Data;
using System.Data.SqlClient;

namespace Dramelio.Interfaces
{
    public static class IBaseAccountExtension
    {
        public static int Save(this IBaseAccount sender, DataCon dcon)
        {
            return sender.Save(dcon);
        }
        /// <summary>
        /// Passes a null DataCon to the DataCon overload of Save.
        /// </summary>
        public static int Save(this IBaseAccount  sender)
        {
            return sender.Save(null);
        }
        /// <summary>
        /// Shorter overloads fill in defaults and pass them on: no child accounts, no extra
        /// filters, ThisAccountTxns and Weekly date grouping.
        /// </summary>
        public static DataTable GetTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate)
        {
            DataTable tbl = IBaseAccountExtension.GetTxns(sender, FromDate, ToDate, false, null, TxnSearchReturnType.ThisAccountTxns, DateFrequentlyType.Weekly);
            return tbl;
        }
        public static DataTable GetTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate, bool ShowChildren, SqlParameter[] searchParms)
        {
            DataTable tbl = IBaseAccountExtension.GetTxns(sender, FromDate, ToDate, ShowChildren, searchParms, TxnSearchReturnType.ThisAccountTxns, DateFrequentlyType.Weekly);
            return tbl;
        }
        public static DataTable GetTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate, bool ShowChildren, SqlParameter[] searchParms, TxnSearchReturnType ReturnType)
        {
            DataTable tbl = IBaseAccountExtension.GetTxns(sender, FromDate, ToDate, ShowChildren, searchParms, ReturnType, DateFrequentlyType.Weekly);
            return tbl;
        }
        public static DataTable GetTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate, bool ShowChildren, SqlParameter[] searchParms, TxnSearchReturnType ReturnType, DateFrequentlyType DateGroup)
        {
            DataTable tbl = null;
            int ReportID = 0;

            // Report 14 is used when child accounts are excluded and report 13 when they are
            // included.
            if (ShowChildren == false)
                ReportID = 14;
            else
                ReportID = 13;


            Report report = ReportCollection.GetReport(ReportID, CustomReportGroupType.Transactions);
            ArrayList myParms = new ArrayList();
            // The grouping is set on the fetched report object before Search runs.
            report.DateGroupType = DateGroup;


            bool SubAcctFound = false;
            // A null searchParms array is allowed and adds no filters.
            if (searchParms != null)
            {
                for (int i = 0; i <= searchParms.Length - 1; i++)
                {

                    myParms.Add(searchParms[i]);

                    // The name check ignores case, so "AccountID", "accountid" or "ACCOUNTID" all
                    // suppress the default account filter. This lets a caller query a different
                    // account.
                    if (searchParms[i].ParameterName.ToLower() == "accountid")
                    {
                        SubAcctFound = true;
                    }


                }
            }
            // Without a caller-supplied AccountID, results are limited to the sender's account.
            if (!SubAcctFound)
            {
                myParms.Add(new SqlParameter("AccountID", sender.Account.AccountID));
            }

            tbl = report.Search(FromDate, ToDate, myParms);

            // The running total starts at zero and follows row order. For example, a row with
            // Debit 100 and Credit 0 shows 100. A next row with Debit 0 and Credit 30 then shows
            // 70.
            decimal BegBalance = 0;
            foreach (DataRow txnrw in tbl.Rows)
            {

                BegBalance = BegBalance - AConv.ToDecimal(txnrw["Credit"]);
                BegBalance = BegBalance + AConv.ToDecimal(txnrw["Debit"]);
                txnrw["Balance"] = BegBalance;
            }

            return tbl;
        }
        /// <summary>
        /// Same defaults as GetTxns, always run against report 125.
        /// </summary>
        public static DataTable GetSysAccountTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate)
        {
            DataTable tbl = IBaseAccountExtension.GetSysAccountTxns(sender, FromDate, ToDate, false, null, TxnSearchReturnType.ThisAccountTxns);
            return tbl;
        }
        public static DataTable GetSysAccountTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate, bool ShowChildren, SqlParameter[] searchParms)
        {
            DataTable tbl = IBaseAccountExtension.GetSysAccountTxns(sender, FromDate, ToDate, ShowChildren, searchParms, TxnSearchReturnType.ThisAccountTxns);
            return tbl;
        }
        public static DataTable GetSysAccountTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate, bool ShowChildren, SqlParameter[] searchParms, TxnSearchReturnType ReturnType)
        {
            DataTable tbl = IBaseAccountExtension.GetSysAccountTxns(sender, FromDate, ToDate, ShowChildren, searchParms, ReturnType, DateFrequentlyType.Weekly);
            return tbl;
        }
        public static DataTable GetSysAccountTxns(this IBaseAccount sender, DateTime FromDate, DateTime ToDate, bool ShowChildren, SqlParameter[] searchParms, TxnSearchReturnType ReturnType, DateFrequentlyType DateGroup)
        {
            DataTable tbl = null;
            // Report 125 is used whatever ShowChildren is.
            int ReportID = 125;

            Report report = ReportCollection.GetReport(ReportID, CustomReportGroupType.Transactions);
            ArrayList myParms = new ArrayList();
            report.DateGroupType = DateGroup;
            bool SubAcctFound = false;
            if (searchParms != null)
            {
                for (int i = 0; i <= searchParms.Length - 1; i++)
                {

                    myParms.Add(searchParms[i]);

                    if (searchParms[i].ParameterName.ToLower() == "accountid")
                    {
                        SubAcctFound = true;
                    }


                }
            }
            if (!SubAcctFound)
            {
                myParms.Add(new SqlParameter("AccountID", sender.Account.AccountID));
            }

            tbl = report.Search(FromDate, ToDate, myParms);

            decimal BegBalance = 0;
            // The running total is seeded from the first row's Balance before the loop. The loop
            // then applies Debit minus Credit to every row, the first included. An empty table
            // leaves the seed at zero and changes nothing.
            if (tbl.Rows.Count > 0)
                BegBalance = Convert.ToDecimal(tbl.Rows[0]["Balance"]);
            foreach (DataRow txnrw in tbl.Rows)
            {

                BegBalance = BegBalance - AConv.ToDecimal(txnrw["Credit"]);
                BegBalance = BegBalance + AConv.ToDecimal(txnrw["Debit"]);
                txnrw["Balance"] = BegBalance;
            }

            return tbl;
        }
        public static void AdjustAccount(this IBaseAccount sender, decimal AdjustmentAmount)
        {
            // The AccountID comes from sender.Account, so Account must be set before any of these
            // calls.
            Accountant.AdjustAccount(sender.Account.AccountID, AdjustmentAmount);
        }
        public static decimal GetBalance(this IBaseAccount sender)
        {
            return Accountant.GetAccountBalance(sender.Account.AccountID);
        }
        public static decimal GetCredit(this IBaseAccount sender)
        {
            // Credit and debit lookups pass 0 as the second argument to Accountant.
            return Accountant.GetAccountCredit(sender.Account.AccountID, 0);
        }
        public static decimal GetDebit(IBaseAccount sender)
        {
            return Accountant.GetAccountDebit(sender.Account.AccountID, 0);
        }


    }
}
