using System;
using System.Collections.Generic;
using System.Linq;
using Dramelio.Interfaces;
using Dramelio.Data;
using Dramelio.Common.Caching;
using Dramelio.Order.Expenses;
using Dramelio.Common.SQLS;
using Dramelio.Data.Tools;
using System.Data;
using Dramelio.Payments;

namespace Dramelio.Model.Employees.Commissions
{
    /// <summary>
    /// This extention is applied to the collect type list IList&lt;EmployeeComission&gt;
    /// </summary>
    public static class EmployeeComissionExtenstion
    {
        #region Initialise..
        /// <summary>
        /// Static state shared by every caller of these extensions.
        /// </summary>
        private static DataCon innerDbHandler;
        internal static bool CheckCached = true;
        #endregion

        #region Apply
        /// <summary>
        /// Apply hands state to ApplyComission through these per-thread static fields, so two concurrent
        /// calls keep their own case, expense and payment.
        /// </summary>
        private static int archiveID;
        [ThreadStatic]
        private static CasePayment c_PMT;
        [ThreadStatic]
        private static CaseExpense c_CExp;
        [ThreadStatic]
        private static IJobCase c_ComCase;
        [ThreadStatic]
        private static bool c_IsChanged;
        
        /// <summary>
        /// Runs expense commissions first, then payment commissions. isChanged is only ever set to
        /// true here, never reset. c_IsChanged is cleared at the start of each call, so it only
        /// reports a change made by this call.
        /// </summary>
        public static bool Apply(this IList<EmployeeComission> sender, ref bool isChanged, IJobCase comCase, int ArchiveID)
        {
            c_IsChanged = false;
            c_ComCase = comCase;
            //Apply Expense  comission....
            var comExpenses = comCase.Expenses.GetComissionExpenses();
            for (int i = 0; i < comExpenses.Length; i++)
            {
                var Item = comExpenses[i];
                c_CExp = Item;
                Item.Comissions.ToList().ForEach(ApplyComission);

            }//Expenses.
            // Must be cleared before payments, because ApplyComission treats a non-null c_CExp as
            // meaning it is working on an expense.
            c_CExp = null;

            //Apply Payments
            var PMts = CacheStorage.GetItem<PaymentOptionCollection>(CacheItemStatusType.PaymentOptions);
            foreach (var item in PMts)
            {
                // Payment options with no commission rules are skipped without looking up the case
                // payment.
                if (item.Comissions.Count > 0)
                {
                    var cPayment = comCase.AppliedPayments.GetPMTByID(item.PaymentOptionID);
                    if (cPayment != null)
                    {
                        c_PMT = cPayment;
                        item.Comissions.ToList().ForEach(ApplyComission);
                    }//if(cPayment!=null)
                }//if(item.Comission.Count>0)
            }//foreach(item in PMTs)
            if (c_IsChanged)
            {
                isChanged = c_IsChanged;
            }
            return isChanged;
        }

        /// <summary>
        /// For the rule's own employee, when he is on the case, works out the rule's amount from
        /// the current expense, or the current payment when no expense is set. Only a positive
        /// amount is stored.
        /// </summary>
        private static void ApplyComission(this EmployeeComission Item)
        {
            foreach (var emp in c_ComCase.Employees)
            {
                if (emp.EmployeeID != Item.EmployeeID) continue;
                var jb = new decimal(0);
                if (c_CExp != null)
                {
                    jb = Item.GetComission(c_CExp, emp.OrdersSubTotal);
                }
                else
                {
                    jb = Item.GetComission(c_PMT, emp.OrdersSubTotal);
                }
                System.Console.Write("Employee Comission Calculated");
                if (jb > 0)
                {
                    c_ComCase.Commissions.UpdateEmployeeComission(Item.EmployeeID, jb, Item.EmployeeComissionID);
                    c_IsChanged = true;
                }

            }
        }
        #endregion
        #region GetComission...
        /// <summary>
        /// Returns this employee Expense comissions for this expense type.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="ExpenseTypeID"></param>
        /// <param name="dcn"></param>
        /// <returns></returns>
        [ThreadStatic]
        static bool inCachedComission;
        public static List<EmployeeComission> GetComission(this IList<EmployeeComission> sender, int ExpenseTypeID, DataCon dcn)
        {
            // The first cached expense with a matching type wins; the database is read only when
            // none matches, or for that cached expense itself (its Comissions comes back here).
            var cached = inCachedComission ? new CaseExpenseCollection() : CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses);
            foreach (CaseExpense item in cached)
            {
                if (item.CaseExpenseTypeID == ExpenseTypeID)
                {
                    inCachedComission = true;
                    try { return item.Comissions; }
                    finally { inCachedComission = false; }
                }//if(item.ExpenseTypeID==ExpenseTypeID)
            }//foreach(item in collection)
            //Not found in cache.
            List<EmployeeComission> Res = new List<EmployeeComission>();
            Load(Res, " ExpenseTypeID=" + ExpenseTypeID);
            return Res;
        }

        /// <summary>
        /// Returns the comission to be added for this employee on this payment, caching busniess rules applied first.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="PMTOptionID"></param>
        /// <returns></returns>
        public static List<EmployeeComission> GetPMTComissions(this IList<EmployeeComission> sender, int PMTOptionID)
        {
            // CheckCached is switched off while the cache is read and back on in finally, so a
            // cache read that fails falls through to the database. Any exception in that read is
            // swallowed.
            if (CheckCached == true)
            {
                CheckCached = false;
                try
                {
                    var cached = CacheStorage.GetItem<PaymentOptionCollection>(CacheItemStatusType.PaymentOptions);
                    foreach (PaymentOption item in cached)
                    {
                        if (item.PaymentOptionID == PMTOptionID)
                        {
                            //Found in Cached.. Return Commission...
                            return item.Comissions.ToList();
                        }
                    }
                }
                catch (Exception)
                {
                }
                finally
                {
                    CheckCached = true;
                }
            }
            List<EmployeeComission> Res = new List<EmployeeComission>();
            string Sql = " PaymentOptionID=" + PMTOptionID;
            Load(Res, Sql);

            return Res;
        }

        /// <summary>
        /// Generic load..
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="condition"></param>
        internal static void Load(this IList<EmployeeComission> sender, string condition)
        {
            // The condition is joined with " where " or " and " depending on whether the base SQL
            // already has a "where ". For example, "PaymentOptionID=5" becomes " and
            // PaymentOptionID=5 And EmployeeID is not Null" when it does.
            string sqlAll = Sqls.GetIt(SQPE.EmpsCommission);
            if (!string.IsNullOrEmpty(condition))
            {
                if (condition.ToLower().IndexOf("where ") == -1)
                {
                    if (sqlAll.ToLower().IndexOf("where ") == -1)
                    {
                        condition = " where " + condition;
                    }
                    else
                    {
                        condition = " and " + condition;
                    }
                }
                sqlAll += condition + " And EmployeeID is not Null";
            }
            else
            {
                // With no condition, only rows with a non-null EmployeeID are loaded.
                if (sqlAll.ToLower().IndexOf("where ") == -1)
                {
                    sqlAll += " where ";
                }
                sqlAll += " EmployeeID IS Not Null";
            }
            using (IDataReader reader = DbTools.ExecuteReader(sqlAll, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    var c = new EmployeeComission();
                    c.Fill(reader);
                    sender.Add(c);
                }//while()
            }//using(reader)

        }//Load()

        /// <summary>
        /// Get all EmployeeComissions.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="dcn"></param>
        /// <returns></returns>
        public static List<EmployeeComission> GetEmployeeComissions(this IList<EmployeeComission> sender, DataCon dcn)
        {
            // Ignores sender and dcn and returns a fresh list of every rule with an EmployeeID.
            List<EmployeeComission> Res = new List<EmployeeComission>();
            Load(Res, "");
            return Res;
        }

        /// <summary>
        /// Gets a single Comission By ID..
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="ComissionID"></param>
        /// <param name="dcn"></param>
        /// <returns></returns>
        public static IEmployeeComission GetComissionByID(this IList<EmployeeComission> sender, int ComissionID, DataCon dcn)
        {
            IEmployeeComission Res = null;
            // The query is built without checking whether the base SQL already has a where clause.
            string Sql = Sqls.GetIt(SQPE.EmpsCommission) + "  Where EmployeeComissionID=" + ComissionID;
            using (IDataReader reader = DbTools.ExecuteReader(Sql, null, DataCon.ConnectionString))
            {
                // If several rows match, the last one wins; with no rows the result is null.
                while (reader.Read())
                {
                    // A non-null second column gives an EmployeeComission, a null one gives a
                    // GlobalComission.
                    if (!reader.IsDBNull(1))
                    {
                        Res = new EmployeeComission();
                    }
                    else
                    {
                        Res = new GlobalComission();
                    }
                    Res.Fill(reader);
                }
            }
            return Res;
        }
    #endregion
    }
}
