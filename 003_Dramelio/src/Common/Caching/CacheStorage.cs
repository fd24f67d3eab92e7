/*
 * Keeps one in-memory copy per CacheItemStatusType of data loaded from the database, and decides
 * when to reload it by comparing a stored version array with the Version column of the CacheItems
 * row for the current company. The static constructor registers a loader delegate per type in
 * RetrieveMethods. GetItem looks that loader up and runs it when IsChanged reports a difference or
 * no stored version, then records the value together with the version read right after loading.
 * ResetItem clears a stored version so the next GetItem reloads, and CheckCache scans the
 * CacheItems rows to raise CacheItemReset for loaded items whose stored version no longer matches.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.Data.Tools;
using Dramelio.Inventory;
using System.Data;
using System.Collections;
using Dramelio.Model.Employees;
using System.Windows.Forms;
using Dramelio.Reports;
using Dramelio.Payments;
using Dramelio.Companies;
using Dramelio.Order.Expenses;
using Dramelio.Order.GuestComment;
using Dramelio.Common.SQLS;
using Dramelio.Order;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Pricing;
using Dramelio.POS.Tables;
namespace Dramelio.Common.Caching
{
    /// <summary>
    /// All members are static, so the cache and its loaders are shared by the whole process; there
    /// is no per-instance state.
    /// </summary>
    public class CacheStorage
    {
        /// <summary>
        /// Handler type for CacheItemReset; it receives the type whose cached data should be
        /// treated as out of date.
        /// </summary>
        public delegate void CacheItemResetEventHandler(CacheItemStatusType ItemType);

        /// <summary>
        /// Handler type for CachingItem; it receives the type that is about to be reloaded.
        /// </summary>
        public delegate void CachingItemEventHandler(CacheItemStatusType ItemType);

        /// <summary>
        /// Loaded entries keyed by the integer value of CacheItemStatusType. GetItem also locks on
        /// this dictionary, so every reload and cache hit made through GetItem is serialized by it.
        /// </summary>
        private static readonly Dictionary<int, CacheStorageItem> CurrentValues =
            new Dictionary<int, CacheStorageItem>();

        /// <summary>
        /// Loader delegates keyed by the same integer, each a Func&lt;T&gt; stored as object.
        /// GetItem casts the entry back to Func&lt;T&gt;, so the T a caller asks for must be
        /// exactly the delegate's return type, or the cast throws InvalidCastException.
        /// </summary>
        private static readonly Hashtable RetrieveMethods = new Hashtable();

        /// <summary>
        /// One cached entry: the loaded object and the version array it was loaded under. A null
        /// Version marks the entry as needing a reload while the old Value stays in place.
        /// </summary>
        private class CacheStorageItem
        {
            public object Value;
            public Array Version;
        }

        /// <summary>
        /// Static field initializers run before this body, so the Do... delegates below are already
        /// assigned when they are registered here. Because SetItem keeps the first registration,
        /// these loaders take precedence over any later SetItem for the same types.
        /// </summary>
        static CacheStorage()
        {
            SetItem(CacheItemStatusType.Employees, DoRetrieveEmployees);
            SetItem(CacheItemStatusType.BillExpenses, DoRetrieveBillTypeExpenses);
            SetItem(CacheItemStatusType.Reports, DoReportCollection);
            SetItem(CacheItemStatusType.PaymentOptions, DoCardTypeCollection);
            SetItem(CacheItemStatusType.GuestComments, DoCaseStatusCollection);
            SetItem(CacheItemStatusType.Stations, DoStations);

            SetItem(CacheItemStatusType.PriceLists, DoPriceListCollection);
            SetItem(CacheItemStatusType.CaseExpenses, DoCaseTypeExpenses);
            SetItem(CacheItemStatusType.TablesCaseExpenses, DoCaseTableExpenses);
            SetItem(CacheItemStatusType.Categories, DoMainCategories);
            SetItem(CacheItemStatusType.ReportViews, DoGetReportViews);
            SetItem(CacheItemStatusType.TableDisplays, DoTableNamess);
            SetItem(CacheItemStatusType.Tables, DoTables);
            SetItem(CacheItemStatusType.UOMTypes, DoGetUnitTypes);
            SetItem(CacheItemStatusType.CategoriesImages, DoRetrieveCategoryImages);
            SetItem(CacheItemStatusType.LineItemsImages, DoRetrieveLineItemImages);

           }


        /// <summary>
        /// Adds a loader only when none exists for the type; a second call for the same type is
        /// ignored without error, so this method cannot replace a loader.
        /// </summary>
        public static void SetItem<T>(CacheItemStatusType itemtype, Func<T> retrieveMethod)
        {
            if (!RetrieveMethods.ContainsKey(AConv.ToInt(itemtype)))
                RetrieveMethods.Add(AConv.ToInt(itemtype), retrieveMethod);
        }

        /// <summary>
        /// Relies only on the registered loader, so it throws for a type that has none.
        /// </summary>
        public static T GetItem<T>(CacheItemStatusType itemtype)
        {
            T output = GetItem<T>(itemtype, null);
            return output;
        }

        /// <summary>
        /// A passed loader is used for this call whenever a reload is needed, even if another
        /// loader is registered, and it is stored only when the type has none yet. When the item is
        /// unchanged, the cached Value is cast to T and no loader runs.
        /// </summary>
        public static T GetItem<T>(CacheItemStatusType itemtype, Func<T> retrieveMethod)
        {
            int itemTypeInt = AConv.ToInt(itemtype);
            T OutPut = default(T);
            lock (CurrentValues)
            {
                // IsChanged queries CacheItems whenever a stored version exists, so even a cache
                // hit costs one database round trip.
                if (IsChanged(itemTypeInt))
                {
                    if (retrieveMethod == null)
                    {
                        // Without a passed or registered loader, the call fails here with the type
                        // named in the message, before any event is raised.
                        if (!RetrieveMethods.ContainsKey(itemTypeInt))
                            throw new Exception("The retrieve method for " + itemtype + " wasn't set or passed");
                        retrieveMethod = (Func<T>) RetrieveMethods[itemTypeInt];
                    }
                    else
                    {
                        if (!RetrieveMethods.ContainsKey(itemTypeInt))
                            RetrieveMethods.Add(itemTypeInt, retrieveMethod);
                    }
                    // Raised inside the lock and before loading. Threads calling GetItem wait
                    // until this reload finishes, while a handler on the same thread can call
                    // GetItem again because lock is reentrant.
                    if (CachingItem != null)
                        CachingItem(itemtype);

                    // The loader runs inside the lock. If it throws, the existing entry and its
                    // version are left as they were, so the next call tries the reload again.
                    OutPut = retrieveMethod();
                    // The version is read only after the loader has finished, and this value is
                    // what later IsChanged calls compare against. If it is null because there is
                    // no CacheItems row, the entry keeps a null Version and the type is reloaded
                    // on every call.
                    Array DbVersion = GetDbVersion(AConv.ToInt(itemtype));
                    // An existing entry is updated in place rather than replaced.
                    if (CurrentValues.ContainsKey(itemTypeInt))
                    {
                        CurrentValues[itemTypeInt].Value = OutPut;
                        CurrentValues[itemTypeInt].Version = DbVersion;
                    }
                    else
                    {
                        CurrentValues.Add(itemTypeInt, new CacheStorageItem {Value = OutPut, Version = DbVersion});
                        if (!RetrieveMethods.ContainsKey(itemTypeInt))
                            RetrieveMethods.Add(itemTypeInt, retrieveMethod);
                    }
                }
                else
                    OutPut = (T) CurrentValues[itemTypeInt].Value;
            }
            return OutPut;
        }

        /// <summary>
        /// Reads the Version column for this type and the current company. The as cast yields null
        /// for any result that is not an Array, such as null or DBNull.
        /// </summary>
        private static Array GetDbVersion(int itemType)
        {
            Array DBVersion =
                DbTools.ExecuteScaller("Select Version From CacheItems where CompanyID=" + Services.CurrentCompanyID +
                                       " and  EnumValue =" + itemType, null, DataCon.ConnectionString) as Array;
            return DBVersion;
        }

        /// <summary>
        /// Clears the stored version without raising CacheItemReset.
        /// </summary>
        public static void ResetItem(CacheItemStatusType itemType)
        {
            ResetItem(itemType, false);
        }

        /// <summary>
        /// Clearing the stored version forces the next GetItem to reload, without discarding the
        /// old value beforehand. Types that were never loaded have no version to clear; the event is
        /// raised for them too when raiseTheEvent is true (the table layouts listen for Table, which
        /// is never loaded here). This method does not take the lock that GetItem holds.
        /// </summary>
        public static void ResetItem(CacheItemStatusType itemType, bool raiseTheEvent)
        {
            int itemTypeInt = AConv.ToInt(itemType);
            if (CurrentValues.ContainsKey(itemTypeInt))
                CurrentValues[itemTypeInt].Version = null;
            if (!raiseTheEvent) return;
            if (CacheItemReset != null)
                CacheItemReset(itemType);
        }

        /// <summary>
        /// Raised by ResetItem when it is asked to, and by CheckCache for each version mismatch it
        /// finds.
        /// </summary>
        public static event CacheItemResetEventHandler CacheItemReset;

        /// <summary>
        /// Returns true when there is no entry, no stored version or no database version. Otherwise
        /// it compares the two arrays element by element over the length of the database array,
        /// converting each element with AConv.ToInt. For example, a stored {0,0,7,2} against a
        /// database {0,0,7,3} differs at index 3 and returns true.
        /// </summary>
        public static bool IsChanged(int itemType)
        {
            try
            {
                CacheStorageItem curItem = null;
                CurrentValues.TryGetValue(itemType, out curItem);

                // This early return is what makes ResetItem force a reload, and it skips the
                // database query for items that were never loaded.
                if (((curItem == null) || (curItem.Version == null))) return true;
                Array dbVersion = GetDbVersion(itemType);
                // A type without a CacheItems row for the current company always reads as changed.
                if ((dbVersion == null)) return true;
                Array cachedVersion = curItem.Version;
                for (int i = 0; i <= (dbVersion.Length - 1); i++)
                {
                    if (((AConv.ToInt(cachedVersion.GetValue(i)) != AConv.ToInt(dbVersion.GetValue(i))))) return true;
                }
                return false;
            }
            catch (Exception ex)
            {
                // A NullReferenceException raised anywhere in the check is reported as a missing
                // cache record for the type; other exceptions are rethrown with their original
                // stack.
                if ((ex is NullReferenceException))
                {
                    throw new Exception("There is no cache record in the cache table for this type " + itemType);
                }
                else
                {
                    throw;
                }
            }
        }

        /// <summary>
        /// Reads every row of CacheItems, with no company filter, and raises CacheItemReset for
        /// loaded items whose stored version differs. It neither reloads values nor updates stored
        /// versions, so the change is picked up by the next GetItem through IsChanged. It does not
        /// take the lock used by GetItem.
        /// </summary>
        public static void CheckCache()
        {
            System.Data.DataTable aTable = new System.Data.DataTable();
            DbTools.Fill(ref aTable, "Select * from CacheItems", DataCon.ConnectionString);
            foreach (System.Data.DataRow aRow in aTable.Rows)
            {
                CacheStorageItem curItem = null;
                int itemType = AConv.ToInt(aRow["EnumValue"]);
                CurrentValues.TryGetValue(itemType, out curItem);
                Array dbVersion = (Array) aRow["Version"];
                // Items never loaded, or already reset, are skipped, so no event is raised for
                // them.
                if ((curItem != null) && (curItem.Version != null))
                {
                    Array cachedVersion = curItem.Version;
                    for (int i = 0; i <= (dbVersion.Length - 1); i++)
                    {
                        // The event is raised inside the loop once per differing position, so an
                        // item whose version differs at several positions notifies handlers
                        // several times.
                        if ((!(AConv.ToInt(cachedVersion.GetValue(i)) == AConv.ToInt(dbVersion.GetValue(i)))))
                        {
                            if (CacheItemReset != null)
                                CacheItemReset((CacheItemStatusType) itemType);
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Raised by GetItem just before a loader runs.
        /// </summary>
        public static event CachingItemEventHandler CachingItem;

        #region (Delegates) For - GetMethods

        /// <summary>
        /// Loads up to ten active employees who have logged in, most recent login first.
        /// </summary>
        private static Func<EmployeeCollection> DoRetrieveEmployees = delegate()
        {
            EmployeeCollection emps = new EmployeeCollection();
            emps.AddRange(new List<Dramelio.Model.Employees.Employee>(10));
            string sqlstr = EmployeeCollection.baseSQL;
            // The whole query text is lowercased, and every occurrence of "select " is rewritten,
            // so any nested select in baseSQL also receives Top 10.
            sqlstr = sqlstr.ToLower().Replace("select ", " Select Top 10  ");
            // Chooses between where and and depending on whether " where " appears anywhere in the
            // lowercased text.
            if ((sqlstr.ToLower().IndexOf(" where ") == -1))
            {
                sqlstr = sqlstr + " where ";
            }
            else
            {
                sqlstr = sqlstr + " and ";
            }
            sqlstr = sqlstr + "  Employees.Active=1  and lastlogin is not null ";

            sqlstr = sqlstr + "  Order By LastLogin Desc";
            int i = 0;
            // Rows are added in query order, so the collection keeps the newest login first.
            using (IDataReader dr = Dramelio.Data.Tools.DbTools.ExecuteReader(sqlstr, null, Dramelio.Data.DataCon.ConnectionString))
            {
                while ((dr.Read()))
                {
                    Employee emp = new Employee();
                    emp.Fill(dr);
                    emps.Add(emp, false);
                    i = (i + 1);
                }
            }
            return emps;
        };

        /// <summary>
        /// Loads every row of BillsExpenseTypes in SortOrder into a BillExpenses collection.
        /// </summary>
        private static Func<BillExpenses> DoRetrieveBillTypeExpenses =
            () =>
                {
                    BillExpenses exprenses = new BillExpenses();
                    string cmText = null;
                    cmText = ("Select  Cet.*   from " + "BillsExpenseTypes CET" + "   Order by SortOrder");
                    using (
                        IDataReader dr = Dramelio.Data.Tools.DbTools.ExecuteReader(cmText, null,
                                                                                   Dramelio.Data.DataCon.ConnectionString)
                        )
                    {
                        while (dr.Read())
                        {
                            BillExpense expense = new BillExpense();
                            expense.Fill(dr);
                            // The count is read and discarded; only the property read matters, so
                            // whatever the Comissions getter does runs while the reader is still
                            // open.
                            int i = expense.Comissions.Count;
                            i.ToString();
                            exprenses.Add(expense);
                        }
                    }
                    // Reads both commission collections of every expense after the reader is
                    // closed and discards the results, so whatever work those getters do happens
                    // during the load rather than when the cached object is used later.
                    foreach (BillExpense expense in exprenses)
                    {
                        string s = Convert.ToString(expense.Comissions.Count);
                        s = Convert.ToString(expense.GlblCommissions.Count);
                    }
                    return exprenses;
                };

        /// <summary>
        /// Loader for Reports: a ReportCollection filled by its own Load.
        /// </summary>
        private static Func<ReportCollection> DoReportCollection = () =>
                                                                      {
                                                                          ReportCollection reports =
                                                                              new ReportCollection();
                                                                          reports.Load();
                                                                          return reports;
                                                                      };

        /// <summary>
        /// Loader for PaymentOptions, filled by PaymentOptionCollection.Load.
        /// </summary>
        private static Func<PaymentOptionCollection> DoCardTypeCollection = () =>
                                                                                {
                                                                                    PaymentOptionCollection payoptions =
                                                                                        new PaymentOptionCollection();
                                                                                    payoptions.Load();
                                                                                    return payoptions;
                                                                                };

        /// <summary>
        /// Loader for GuestComments; it uses LoadAll rather than Load.
        /// </summary>
        private static Func<GuestCommentCollection> DoCaseStatusCollection = () =>
                                                                                 {
                                                                                     GuestCommentCollection gcc =
                                                                                         new GuestCommentCollection();
                                                                                     gcc.LoadAll();
                                                                                     return gcc;
                                                                                 };

        /// <summary>
        /// Loader for Stations, filled by the collection's Load.
        /// </summary>
        private static Func<Stations> DoStations = () =>
                                                     {
                                                         Stations gcc = new Stations();
                                                         gcc.Load();
                                                         return gcc;
                                                     };

        /// <summary>
        /// Loader for PriceLists, filled by the collection's Load.
        /// </summary>
        private static Func<PriceListCollection> DoPriceListCollection = () =>
                                                                           {
                                                                               PriceListCollection gcc =
                                                                                   new PriceListCollection();
                                                                               gcc.Load();
                                                                               return gcc;
                                                                           };

        /// <summary>
        /// Loads every row of CasesExpenseTypes in SortOrder, with no status filter.
        /// </summary>
        private static Func<CaseExpenseCollection> DoCaseTypeExpenses = () =>
                                                                          {
                                                                              CaseExpenseCollection results =
                                                                                  new CaseExpenseCollection();
                                                                              string cmText = null;
                                                                              cmText =
                                                                                  ("Select  Cet.*   from " +
                                                                                   "CasesExpenseTypes CET" +
                                                                                   "   Order by SortOrder");
                                                                              using (
                                                                                  IDataReader dr =
                                                                                      Dramelio.Data.Tools.DbTools.
                                                                                          ExecuteReader(cmText, null,
                                                                                                        Dramelio.Data.
                                                                                                            DataCon.
                                                                                                            ConnectionString)
                                                                                  )
                                                                              {
                                                                                  while (dr.Read())
                                                                                  {
                                                                                      CaseExpense expense =
                                                                                          new CaseExpense();
                                                                                      expense.Fill(dr);
                                                                                      results.Add(expense);
                                                                                  }
                                                                              }
                                                                              return results;
                                                                          };

        /// <summary>
        /// Groups active case expense types by the table they are linked to through
        /// TableCaseExpenseTypes, keyed by TableID. Rows arrive ordered by TableID and then
        /// SortOrder, so each table's collection keeps SortOrder. For rows (3,A), (3,B), (5,C) the
        /// result is {3:[A,B], 5:[C]}. Tables with no active linked types get no key.
        /// </summary>
        private static Func<Dictionary<int, CaseExpenseCollection>> DoCaseTableExpenses =
            () =>
                {
                    Dictionary<int, CaseExpenseCollection> expenses =
                        new Dictionary<int, CaseExpenseCollection>();
                    string cmText = null;
                    cmText =
                        ("Select  Cet.* ,TCT.TableID  ,TCT.Factor DifFactor from CasesExpenseTypes CET ");
                    // TCT.Factor is selected as DifFactor alongside the expense columns, and each
                    // row is read with FillTableExp instead of Fill.
                    cmText =
                        (cmText + (" Inner Join  " + "TableCaseExpenseTypes TCt" +
                                   " On Cet.CaseExpenseTypeID = TCT.CaseExpenseTypeID " +
                                   " Where Status =" + (int)ObjectStatus.Active + "   Order by TableID, SortOrder"));
                    using (
                        IDataReader dr = Dramelio.Data.Tools.DbTools.ExecuteReader(cmText, null,
                                                                                   Dramelio.Data.DataCon.ConnectionString)
                        )
                    {
                        while (dr.Read())
                        {
                            int tableid = AConv.ToInt(dr["TableID"]);

                            CaseExpense expense = new CaseExpense();
                            expense.FillTableExp(dr);
                            if (expenses.ContainsKey(tableid))
                                expenses[tableid].Add(expense);
                            else
                            {
                                expenses.Add(AConv.ToInt(dr["TableID"]), new CaseExpenseCollection());
                                expenses[tableid].Add(expense);
                            }
                        }
                    }
                    return expenses;
                };

        /// <summary>
        /// Loads categories with GetAll(true, CategoryType.Both), then walks every category's items
        /// and their descriptions and discards the values, so whatever those getters load happens
        /// before the collection is cached.
        /// </summary>
        private static Func<CategoriesCollection> DoMainCategories =
            () =>
                {
                    CategoriesCollection cats = CategoriesCollection.GetAll(true, CategoryType.Both);
                    foreach (Category cat in cats)
                    {
                        cat.Items.ToString();
                        foreach (LineItem item in cat.Items)
                        {
                            item.Description.ToString();
                        }
                    }
                    return cats;
                };

        /// <summary>
        /// Loads report views; the rest of the query after the table name comes from
        /// Sqls.GetObjJoin for ReportViewID and CompanyObjectType.ReportViews.
        /// </summary>
        private static Func<List<ReportView>> DoGetReportViews = () =>
                                                                   {
                                                                       List<ReportView> resultsm =
                                                                           new List<ReportView>();
                                                                       string cmText = null;
                                                                       cmText = (
                                                                                    "Select   *   from ReportViews " +
                                                                                    Dramelio.Common.SQLS.Sqls.
                                                                                        GetObjJoin("ReportViewID",
                                                                                                   CompanyObjectType
                                                                                                       .ReportViews));
                                                                       using (
                                                                           IDataReader dr =
                                                                               Dramelio.Data.Tools.DbTools.
                                                                                   ExecuteReader(cmText, null,
                                                                                                 Dramelio.Data.DataCon.
                                                                                                     ConnectionString)
                                                                           )
                                                                       {
                                                                           while (dr.Read())
                                                                           {
                                                                               ReportView view = new ReportView();
                                                                               view.Fill(dr);
                                                                               resultsm.Add(view);
                                                                           }
                                                                       }
                                                                       return resultsm;
                                                                   };

        /// <summary>
        /// Builds a display name for every TableType except Unspesified by reading a text
        /// preference for the current company. A member named X is looked up under the key
        /// TableDisplayName(X), and its enum name is also passed as the last argument of getValue.
        /// </summary>
        private static Func<Dictionary<TableType, string>> DoTableNamess =
            () =>
                {
                    Dictionary<TableType, string> names = new Dictionary<TableType, string>();
                    TableType[] barsm = (TableType[]) Enum.GetValues(typeof (TableType));
                    for (int i = 0; (i <= (barsm.Length - 1)); i++)
                    {
                        if (!(barsm[i] == TableType.Unspesified))
                        {
                            string key = ("TableDisplayName(" + barsm[i] + ")");
                            names.Add(barsm[i],
                                      PrefItem.getValue(key, GADataType.Text, Services.CurrentCompanyID, barsm[i].ToString()).
                                          Value.ToString());
                        }
                    }
                    return names;
                };

        /// <summary>
        /// Loads tables by passing ObjectStatus.Unspesified and false to Load, and returns them as
        /// a new List&lt;Table&gt; built by ToList, separate from the Tables collection.
        /// </summary>
        private static Func<List<Table>> DoTables = () =>
                                                      {
                                                          Dramelio.POS.Tables.Tables tables = new Dramelio.POS.Tables.Tables();
                                                          tables.Load(ObjectStatus.Unspesified, false);
                                                          return tables.ToList();
                                                      };

        /// <summary>
        /// Loader for UOMTypes, taken directly from the collection's static factory.
        /// </summary>
        private static Func<UnitMeaserTypeCollection> DoGetUnitTypes = () =>
                                                                         {
                                                                             UnitMeaserTypeCollection types =
                                                                                 UnitMeaserTypeCollection
                                                                                     .GetUnitMeaserTypes();
                                                                             return types;
                                                                         };
        /// <summary>
        /// Loader for CategoriesImages: a DbImageCollection loaded with DbImageType.Categories.
        /// </summary>
        private static Func<DbImageCollection> DoRetrieveCategoryImages =
            () =>
            {
                DbImageCollection images = new DbImageCollection();
                images.Load(DbImageType.Categories);
                return images;
            };
        /// <summary>
        /// Loader for LineItemsImages, built the same way as the category images but with
        /// DbImageType.LineItems.
        /// </summary>
        private static Func<DbImageCollection> DoRetrieveLineItemImages =
        () =>
        {
            DbImageCollection images = new DbImageCollection();
            images.Load(DbImageType.LineItems);
            return images;
        };
        #endregion
    }
}
