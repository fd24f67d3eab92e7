/*
 * Holds global commission rules, loads them from the database and spreads commission amounts
 * across employees on a job case. Apply and PreviewCommission clear the case's commissions, then
 * run every rule on the case's commission expenses, then run the rules of each cached payment
 * option whose payment is applied to the case. The current expense or payment reaches
 * ApplyComission through instance fields, because the ForEach action takes only the rule.
 * ApplyComission picks clocked-in employees, may narrow them to item creators, and splits the
 * amount evenly. The static lookups try cached collections before querying.
 */
using System;
using System.Data;
using Dramelio.Data;
using System.Collections.Generic;
using Dramelio.Payments;
using Dramelio.Common.Caching;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Interfaces;
using Dramelio.Data.Tools;
using Dramelio.Order.Expenses;

namespace Dramelio.Model.Employees.Commissions
{
    public class GlobalComissionCollection : List<GlobalComission>
    {
        /// <summary>
        /// Static flag shared by all callers: it is cleared while a cache lookup runs and restored
        /// in finally. While it is false, GetComissions and GetPMTComissions skip the cache and
        /// load from the database.
        /// </summary>
        private static bool CheckCached = true;
        private int archiveID;
        /// <summary>
        /// Current expense for ApplyComission; while it is non-null the expense branch wins over
        /// c_PMT.
        /// </summary>
        private CaseExpense c_CExp;
        private IJobCase c_ComCase;
        /// <summary>
        /// Set only to true in this class, so it stays true for later calls on the same instance.
        /// </summary>
        private bool c_IsChanged;
        private CasePayment c_PMT;
        private DataCon connection;

        public GlobalComissionCollection()
        {
        }

        /// <summary>
        /// Opens its own connection, delegates to the four-argument Apply and closes the connection
        /// in finally whether or not it throws.
        /// </summary>
        internal bool Apply(ref bool isChanged, IJobCase comCase, int ArchiveID)
        {
            DataCon con = null;

            con = new DataCon(Services.ConnectionString);
            try
            {
                return this.Apply(ref isChanged, comCase, ArchiveID, con);
            }

            catch (Exception exception)
            {
                throw exception;
            }

            finally
            {
                con.Close();
            }
        }

        /// <summary>
        /// Clears the case's commissions first so the updates below start from nothing; expense
        /// rules run before payment rules.
        /// </summary>
        internal bool Apply(ref bool isChanged, IJobCase comCase, int ArchiveID, DataCon con)
        {
            connection = con;
            c_ComCase = comCase;
            archiveID = ArchiveID;
            comCase.Commissions.ClearCommission();
            CaseExpense[] expArr = comCase.Expenses.GetComissionExpenses();
            for (int i = 0; i < expArr.Length; i++)
            {
                CaseExpense exp = expArr[i];
                c_CExp = exp;
                exp.GlblCommissions.ForEach(new Action<GlobalComission>(ApplyComission));
            }
            // Must be cleared before the payment rules, or ApplyComission would keep using the
            // last expense instead of c_PMT.
            c_CExp = null;


            PaymentOptionCollection pmtOp = CacheStorage.GetItem<PaymentOptionCollection>(CacheItemStatusType.PaymentOptions);
            foreach (PaymentOption op in pmtOp)
            {
                if (op.GlblCommissions.Count > 0)
                {
                    // Options with rules but no matching applied payment are skipped.
                    CasePayment pmt = comCase.AppliedPayments.GetPMTByID(op.PaymentOptionID);
                    if (!(pmt == null))
                    {
                        c_PMT = pmt;
                        op.GlblCommissions.ForEach(new Action<GlobalComission>(ApplyComission));
                    }
                }
            }

            // isChanged can only be raised to true here, never lowered; the ref value is also the
            // result.
            if (c_IsChanged)
            {
                isChanged = c_IsChanged;
            }
            return isChanged;
        }
        /// <summary>
        /// Same steps as Apply, but the connection it opens is kept in the connection field and
        /// closed in finally.
        /// </summary>
        internal bool PreviewCommission(ref bool isChanged, IJobCase comCase, int ArchiveID)
        {
            this.connection = new DataCon(Services.ConnectionString);
            try
            {
                this.c_ComCase = comCase;
                this.archiveID = ArchiveID;
                comCase.Commissions.ClearCommission();
                CaseExpense[] expArr = comCase.Expenses.GetComissionExpenses();
                for (int i = 0; i < expArr.Length; i++)
                {
                    CaseExpense exp = expArr[i];
                    this.c_CExp = exp;
                    exp.GlblCommissions.ForEach(new Action<GlobalComission>(this.ApplyComission));
                }
                this.c_CExp = null;
                PaymentOptionCollection pmtOp = CacheStorage.GetItem<PaymentOptionCollection>(CacheItemStatusType.PaymentOptions);
                foreach (PaymentOption op in pmtOp)
                {
                    if (op.GlblCommissions.Count > 0)
                    {
                        CasePayment pmt = comCase.AppliedPayments.GetPMTByID(op.PaymentOptionID);
                        if (!(pmt == null))
                        {
                            this.c_PMT = pmt;
                            op.GlblCommissions.ForEach(new Action<GlobalComission>(this.ApplyComission));
                        }
                    }
                }
                if (this.c_IsChanged)
                {
                    isChanged = this.c_IsChanged;
                }
                return isChanged;
            }
            finally
            {
                this.connection.Close();
            }
        }

        private void ApplyComission(GlobalComission Item)
        {
            EmployeeCollection clockedInEmployees = EmployeeCollection.GetClockedInEmployees(Item, DateTime.MinValue, this.archiveID, this.connection);


            // Removing from the list inside foreach would break the enumeration, so each pass
            // removes at most one employee and starts over; the loop ends after a pass that
            // removes no one. With A, B and C clocked in and only B creating items, pass one drops
            // A, pass two drops C, pass three drops nobody.
            if ((Item.Type == ComissionType.HisOrders))
            {
                bool itemFound;
                // Keep only the employees who created an item on the case
                while (true)
                {
                    bool removed = false;
                    foreach (Employee empl in clockedInEmployees)
                    {
                        itemFound = false;
                        foreach (Dramelio.Order.OrderItems.CaseItem item in this.c_ComCase.Items)
                        {
                            if ((item.CreatorID == empl.ID))
                            {
                                itemFound = true;
                            }
                        }
                        if ((!itemFound))
                        {
                            clockedInEmployees.Remove(empl);
                            removed = true;
                            break;
                        }
                    }
                    if ((!removed))
                    {
                        break;
                    }
                }
            }

            // With nobody left, the rule records nothing.
            int empcount = clockedInEmployees.Count;
            if ((empcount > 0))
            {
                decimal comission = 0M;
                // An expense rule works on the expense Value; a payment rule works on the payment
                // Amount.
                if (!(c_CExp == null))
                {
                    comission = Item.GetComission(this.c_CExp, this.c_CExp.Value);
                }
                else
                {
                    comission = Item.GetComission(this.c_PMT, this.c_PMT.Amount);
                }

                // Non-positive amounts are skipped. A positive amount is divided evenly in
                // decimal: 30 across 3 employees gives 10 each, and 10 across 3 gives 3.333… each.
                // Each employee's share is passed to UpdateEmployeeComission along with the rule's
                // ID.
                if ((comission > 0))
                {
                    comission = comission / empcount;
                    foreach (Employee empl in clockedInEmployees)
                    {
                        c_ComCase.Commissions.UpdateEmployeeComission(empl.ID, comission, Item.GlobalComissionID);
                        this.c_IsChanged = true;
                    }

                }
            }

        }

        /// <summary>
        /// With activeOnly it filters on a status column; otherwise it loads with no condition.
        /// </summary>
        public void Load(bool activeOnly)
        {
            if ((activeOnly))
            {
                this.Load((" status = " + 0.ToString()));
            }
            else
            {
                this.Load("");
            }
        }

        /// <summary>
        /// A condition without "where " (matched case-insensitively) gets " where " or " and ",
        /// depending on whether the base query already has a WHERE. Any non-empty condition then
        /// gets " and EmployeeID is null". So " ExpenseTypeID=5" with no WHERE in the base becomes
        /// "... where  ExpenseTypeID=5 and EmployeeID is null". An empty condition leaves the base
        /// query as it is, with no EmployeeID filter.
        /// </summary>
        internal void Load(string condition)
        {
            string st = Sqls.GetIt(SQPE.EmpsCommission);
            if ((!string.IsNullOrEmpty(condition)))
            {
                if ((condition.ToLower().IndexOf("where ") == -1))
                {
                    if ((st.ToLower().IndexOf("where ") == -1))
                    {
                        condition = (" where " + condition);
                    }
                    else
                    {
                        condition = (" and " + condition);
                    }
                }
                condition = (condition + " and EmployeeID is null");
            }
            st = (st + condition);
            this.PopulateFromReader(st, null);
        }

        /// <summary>
        /// Replaces the list's contents, adding one GlobalComission filled from each row.
        /// </summary>
        private void PopulateFromReader(string st, System.Data.SqlClient.SqlParameter[] parms)
        {
            base.Clear();
            IDataReader reader = DbTools.ExecuteReader(st, parms, DataCon.ConnectionString);
            try
            {
                while ((reader.Read()))
                {
                    GlobalComission comission = new GlobalComission();
                    comission.Fill(reader);
                    base.Add(comission);
                }
            }
            finally
            {
                if ((reader is IDisposable))
                {
                    reader.Dispose();
                }
            }
        }

        public static GlobalComissionCollection GetComissions(bool ActiveOnly)
        {
            GlobalComissionCollection gc = new GlobalComissionCollection();
            gc.Load(ActiveOnly);
            return gc;
        }

        /// <summary>
        /// Returns the rules of the first cached expense with a matching type. An exception while
        /// reading the cache is swallowed, and that case or no match falls through to a database
        /// load filtered on ExpenseTypeID.
        /// </summary>
        public static GlobalComissionCollection GetComissions(int ExpenseTypeID)
        {
            if ((CheckCached))
            {
                CheckCached = false;
                try
                {
                    foreach (CaseExpense exp in CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses))
                    {
                        if ((exp.CaseExpenseTypeID == ExpenseTypeID))
                        {
                            return exp.GlblCommissions;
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

            GlobalComissionCollection coll = new GlobalComissionCollection();
            coll.Load((" ExpenseTypeID=" + ExpenseTypeID.ToString()));
            return coll;
        }

        /// <summary>
        /// Same pattern as the expense lookup, keyed on PaymentOptionID over the cached payment
        /// options.
        /// </summary>
        public static GlobalComissionCollection GetPMTComissions(int PMTOptionID)
        {
            if ((CheckCached))
            {
                CheckCached = false;

                try
                {
                    foreach (PaymentOption opt in CacheStorage.GetItem<PaymentOptionCollection>(CacheItemStatusType.PaymentOptions))
                    {
                        if (opt.PaymentOptionID == PMTOptionID)
                        {
                            return opt.GlblCommissions;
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

            GlobalComissionCollection coll = new GlobalComissionCollection();
            coll.Load((" PaymentOptionID=" + PMTOptionID.ToString()));
            return coll;
        }

        /// <summary>
        /// Uses the scalar result, the first column of the first row. It returns null when there is
        /// no row, the value is DBNull or the ID is not above zero.
        /// </summary>
        public static GlobalComission GetEmployeeGlobalComission(int EmployeeID)
        {
            object ComID = Dramelio.Data.Tools.DbTools.ExecuteScaller("Select EmployeeComissionID from GlobalComissionEmployees where EmployeeID = " + EmployeeID , null, DataCon.ConnectionString);
            if ((!(ComID == null)) && !(AConv.IsDBNull(ComID)) && AConv.ToInt(ComID) > 0)
            {
                return new GlobalComission(AConv.ToInt(ComID));
            }
            else
            {
                return null;
            }

        }

        /// <summary>
        /// Builds one GlobalComission per linked row, so an employee with several links gets
        /// several entries.
        /// </summary>
        public static GlobalComissionCollection GetEmployeeGlobalComissions(int EmployeeID)
        {
            GlobalComissionCollection ColEmpComissions = new GlobalComissionCollection();
            IDataReader dr = DbTools.ExecuteReader("Select EmployeeComissionID from GlobalComissionEmployees where EmployeeID = " + EmployeeID , null, DataCon.ConnectionString);
            try
            {
                while ((dr.Read()))
                {
                    ColEmpComissions.Add(new GlobalComission(dr.GetInt32(0)));
                }
            }
            finally
            {
                if ((dr is IDisposable))
                {
                    dr.Dispose();
                }
            }
            return ColEmpComissions;

        }

        /// <summary>
        /// Returns 0 when there is no row or the value is DBNull. Unlike GetEmployeeGlobalComission
        /// it does not check that the ID is positive.
        /// </summary>
        public static int GetEmployeeGlobalComissionID(int EmployeeID)
        {
            object ComID = Dramelio.Data.Tools.DbTools.ExecuteScaller("Select EmployeeComissionID from GlobalComissionEmployees where EmployeeID = " + EmployeeID , null, DataCon.ConnectionString);
            if ((!(ComID == null)) && !(AConv.IsDBNull(ComID)))
            {
                return AConv.ToInt(ComID);
            }
            else
            {
                return 0;
            }

        }


    }
}
