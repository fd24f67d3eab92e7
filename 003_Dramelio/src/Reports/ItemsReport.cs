/*
 * Runs sales and inventory report queries and turns each result row into an ItemAnalysisItem in
 * ReportList, adding quantities and amounts into running totals. Search picks a reader from Type:
 * best- and slow-selling types share two SQL builders and differ only in sort order, and the
 * inventory type reads the ItemsBalance table with an optional category join. The builders pass
 * archive, date, row-limit and hourly values to GetView and use the SQL it returns. The readers
 * then append ORDER BY and run the query with BaseParms. Type, MaxReturn, IsHourly and the date
 * range shape both the query and how the columns are read, so set them before calling Search.
 */
using System;
using System.Data.SqlClient;
using Dramelio.Common.Caching;
using Dramelio.Data;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using Dramelio.Companies;
using Dramelio.Common.SQLS;
using System.Data;
using System.Collections.Generic;
using System.Collections;
namespace Dramelio.Reports
{
    public class ItemsReport : Dramelio.Reports.Reporter, IReporter
    {
        bool _IsHourly = false;
        private List<ItemAnalysisItem> _ReportList;
        /// <summary>
        /// Every reader adds each row's SalesQty here, so it ends as the total quantity of the rows
        /// in ReportList.
        /// </summary>
        private decimal tot1;
        /// <summary>
        /// Holds the sum of Value in the selling reports but the sum of ImportedQty (parsed to an
        /// int) in the inventory report, so its meaning depends on which reader ran.
        /// </summary>
        private decimal tot2;
        private decimal tot3;
        private decimal tot4;
        public virtual List<ItemAnalysisItem> ReportList
        {
            // Created on first access, so callers never see null even before any search.
            get { return _ReportList ?? (_ReportList = new List<ItemAnalysisItem>()); }
        }

        public virtual SortBList<ItemAnalysisItem> SortableReportList
        {
            // Wraps ReportList in a new SortBList on every read rather than caching one.
            get { return new SortBList<ItemAnalysisItem>(ReportList); }
        }

        /// <summary>
        /// Fills ReportList for the current Type. The delay-sample, expense-statement and any other
        /// types fall through without querying.
        /// </summary>
        public virtual void Search(SqlParameter[] parms = null)
        {
            switch (Type)
            {
                case Dramelio.Reports.ReportType.BestSellingItems:
                case Dramelio.Reports.ReportType.BestSellingCategories:
                case Dramelio.Reports.ReportType.BestSellingEmployees:
                case Dramelio.Reports.ReportType.BestSellingTime:
                    GetBestSellingReport();
                    break;

                case Dramelio.Reports.ReportType.ItemsInventory:
                    GetItemsInventory();
                    break;

                case Dramelio.Reports.ReportType.SlowSellingEmployees:
                case Dramelio.Reports.ReportType.SlowSellingItems:
                case Dramelio.Reports.ReportType.SlowSellingCategories:
                case Dramelio.Reports.ReportType.SlowSellingTime:
                    GetWorstSellingReport();
                    break;

                case Dramelio.Reports.ReportType.DelaySampleBatchReport:
                    break;
                case Dramelio.Reports.ReportType.ExpenseStatement:
                    break;
                default:
                    break;
            }
        }

        /// <summary>
        /// When true, the SQL builders send an Ishourly parameter, and the readers take an hour
        /// from column 4 if the result has one.
        /// </summary>
        public virtual bool IsHourly
        {
            get { return _IsHourly; }
            set { _IsHourly = value; }
        }

        /// <summary>
        /// Reads the selling query in ascending order, so the least-sold rows come first. The
        /// column a row's identifier is read into depends on Type.
        /// </summary>
        private void GetWorstSellingReport()
        {
            Clear();
            string sSQL = null;
            IDataReader reader;
            ItemAnalysisItem item;
            if (Type == ReportType.SlowSellingTime)
            {
                sSQL = GetSellingTimeReportSQL();
                // Appended after the builder's WHERE clause, so the ORDER BY comes last in the
                // statement.
                sSQL += " ORDER BY QTY Asc, Amount Asc ";
            }
            else
            {
                sSQL = GetSellingReportSQL();
                sSQL += " ORDER BY QTY Asc, Amount Asc ";
            }

            using (reader = DbTools.ExecuteReader(sSQL, BaseParms, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    // Column 0 is the row's label text. Column 1 is an integer whose meaning
                    // follows Type (employee, category, item or hour), and other types skip it.
                    item = new ItemAnalysisItem(reader.GetString(0));
                    switch (this.Type)
                    {
                        case Dramelio.Reports.ReportType.SlowSellingEmployees:
                            item.EmployeeID = reader.GetInt32(1);
                            break;
                        case Dramelio.Reports.ReportType.SlowSellingCategories:
                            item.CategoryID = reader.GetInt32(1);
                            break;
                        case Dramelio.Reports.ReportType.SlowSellingItems:
                            item.ItemID = reader.GetInt32(1);
                            break;
                        case Dramelio.Reports.ReportType.DelaySampleBatchReport:
                            break;
                        case Dramelio.Reports.ReportType.ExpenseStatement:
                            break;
                        case Dramelio.Reports.ReportType.BestSellingTime:
                            break;
                        case Dramelio.Reports.ReportType.SlowSellingTime:
                            item.OrderHour = reader.GetInt32(1);
                            break;

                        default:
                            break;
                    }

                    // Null amounts and quantities are skipped and leave the item's default, which
                    // is then what gets added to the totals.
                    if (!reader.IsDBNull(2)) item.Value = reader.GetDecimal(2);

                    if (!reader.IsDBNull(3)) item.SalesQty = reader.GetInt32(3);

                    // Reads column 4 only when it exists. A four-column result in hourly mode
                    // keeps whatever hour column 1 may have set.
                    if (IsHourly && reader.FieldCount > 4 && !reader.IsDBNull(4)) item.OrderHour = reader.GetInt32(4);
                    tot1 += item.SalesQty;
                    tot2 += item.Value;
                    this.ReportList.Add(item);
                }
            }
        }

        /// <summary>
        /// Lists item balances, optionally limited to one category. This reader ignores
        /// Type-specific columns and reads a fixed seven-column layout.
        /// </summary>
        private void GetItemsInventory()
        {
            Clear();
            string sSQL = "Select ItemsBalance.* from ItemsBalance ";
            // The default categoryid is -1, so the join is only added for a real category. For
            // example, 5 yields " And Lit.CategoryID = 5", which narrows the INNER JOIN to that
            // category's items.
            if (FilterParms["categoryid"].Value.ToInt() > 0)
            {
                sSQL += " INNER join LineItems Lit on Lit.ID = ItemsBalance.ID  ";
                sSQL += " And Lit.CategoryID = " + FilterParms["categoryid"].Value.ToInt();
            }
            // Added after the optional category join, so both joins attach to ItemsBalance in that
            // order.
            sSQL += Sqls.GetObjJoin("ItemsBalance.ID", CompanyObjectType.Account);
            // Runs without parameters because the category value is already written into the SQL
            // text.
            using (IDataReader reader = DbTools.ExecuteReader(sSQL, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    // Columns: 0 label, 1 sold, 2 imported (kept as text), 3 on hand, 4 reorder
                    // level (kept as text), 5 description, 6 item id.
                    ItemAnalysisItem item = new ItemAnalysisItem(reader.GetString(0));
                    if (!reader.IsDBNull(1)) item.SalesQty = reader.GetInt32(1); ;
                    if (!reader.IsDBNull(2)) item.ImportedQty = reader.GetInt32(2).ToString();
                    if (!reader.IsDBNull(3)) item.OnHandQty = reader.GetInt32(3); ;
                    if (!reader.IsDBNull(4)) item.ReorderQty = reader.GetInt32(4).ToString();
                    if (!reader.IsDBNull(5)) item.Description = reader.GetString(5);
                    if (!reader.IsDBNull(6)) item.ItemID = reader.GetInt32(6);
                    tot1 += item.SalesQty;
                    // ImportedQty is stored as a string, so it is converted back to an int before
                    // being summed.
                    tot2 += item.ImportedQty.ToInt();
                    this.ReportList.Add(item);
                }
            }
        }

        /// <summary>
        /// Builds a query over the hourly sales view that adds a readable hour label as column 0,
        /// ahead of the view's own columns. For example, hour 0 gives '12 AM', 9 gives '9 AM', 12
        /// gives '12 PM' and 15 gives '3 PM'.
        /// </summary>
        private string GetSellingTimeReportSQL()
        {
            string SQL = null;
            string hourstr = " CASE";
            hourstr += " WHEN VB.OrderHour = 0  THEN  '12 AM' ";
            hourstr += " WHEN VB.OrderHour < 12 THEN  Cast(VB.OrderHour as varchar) +' AM' ";
            hourstr += " WHEN VB.OrderHour = 12 THEN  '12 PM' ";
            hourstr += " WHEN VB.OrderHour > 12  THEN Cast(VB.OrderHour - 12 as varchar)+' PM' ";
            hourstr += " END AS HourStr ";
            # region Select Step

            SQL = " SELECT  ";
            SQL += hourstr + "   ,VB.* from  ";
            ArrayList parmlist = new ArrayList();
            // Always sent, whether true or false, unlike the non-hourly builder, which sends it
            // only when true.
            parmlist.Add(new SqlParameter("Ishourly", IsHourly));
            // Only positive archive ids are sent here. The other builder also sends -1 and 0.
            if (ArchiveID > 0) parmlist.Add(new SqlParameter("archiveid", ArchiveID));
            // Dates are sent only as a pair. If either one is unset (DateTime.MinValue), the view
            // gets neither.
            if (StartDate > DateTime.MinValue && EndDate > DateTime.MinValue)
            {
                parmlist.Add(new SqlParameter("StartDate", StartDate));
                parmlist.Add(new SqlParameter("EndDate", EndDate));
            }

            if (MaxReturn > 0) parmlist.Add(new SqlParameter("MaxReturn", MaxReturn));

            SqlParameter[] parameters = (SqlParameter[])parmlist.ToArray(typeof(SqlParameter));
            // The parameter array goes only to GetView. Execution in the callers uses BaseParms
            // instead.
            string tsql = GetView(Dramelio.Reports.RptSqlViewType.SalesItemsHourly, parameters);

            SQL += tsql + " VB ";
            # endregion

            # region Where Step
            // Drops rows without an hour. That also means the CASE label, which would be null for
            // them, never reaches the reader.
            SQL += "   where VB.OrderHour Is not null ";
            return SQL;
            # endregion Where Step


        }

        /// <summary>
        /// Picks the view for the Type and returns its SQL unchanged. Inventory, delay-sample,
        /// expense and other types return null.
        /// </summary>
        private string GetSellingReportSQL()
        {
            #region Before
            ArrayList parmlist = new ArrayList();
            if (IsHourly) parmlist.Add(new SqlParameter("Ishourly", IsHourly));

            // Unlike the hourly builder, this sends the default -1 and also 0.
            if (ArchiveID >= -1) parmlist.Add(new SqlParameter("archiveid", ArchiveID));

            if (StartDate > DateTime.MinValue && EndDate > DateTime.MinValue)
            {
                parmlist.Add(new SqlParameter("startdate", StartDate));
                parmlist.Add(new SqlParameter("enddate", EndDate));
            }
            // Sent even when zero or negative. The hourly builder sends it only when positive.
            parmlist.Add(new SqlParameter("maxreturn", MaxReturn));
            SqlParameter[] parameters = (SqlParameter[])parmlist.ToArray(typeof(SqlParameter));
            string tsql = null;
            switch (this.Type)
            {
                case Dramelio.Reports.ReportType.BestSellingEmployees:
                case Dramelio.Reports.ReportType.SlowSellingEmployees:
                    tsql = GetView(Dramelio.Reports.RptSqlViewType.SalesEmployees, parameters);
                    break;
                case Dramelio.Reports.ReportType.BestSellingCategories:
                case Dramelio.Reports.ReportType.SlowSellingCategories:
                    tsql = GetView(Dramelio.Reports.RptSqlViewType.SalesCategories, parameters);
                    break;

                case Dramelio.Reports.ReportType.BestSellingItems:
                case Dramelio.Reports.ReportType.SlowSellingItems:
                    tsql = GetView(Dramelio.Reports.RptSqlViewType.SalesItems, parameters);
                    break;

                case Dramelio.Reports.ReportType.ItemsInventory:
                    break;
                case Dramelio.Reports.ReportType.DelaySampleBatchReport:
                    break;
                case Dramelio.Reports.ReportType.ExpenseStatement:
                    break;
                case Dramelio.Reports.ReportType.BestSellingTime:
                // Both time types also map here, though the readers build their SQL with
                // GetSellingTimeReportSQL for the time types instead.
                case Dramelio.Reports.ReportType.SlowSellingTime:
                    tsql = GetView(Dramelio.Reports.RptSqlViewType.SalesItemsHourly, parameters);
                    break;
                default:
                    break;
            }

            return tsql;
            #endregion
        }


        /// <summary>
        /// Built once on first access with four entries: today for both dates, and -1 for archive
        /// and category. The inventory reader reads "categoryid" by that key.
        /// </summary>
        public override Dictionary<string, GASearchParm> FilterParms
        {
            get
            {
                if (_SearchParm == null)
                {
                    _SearchParm = new Dictionary<string, GASearchParm>();
                    _SearchParm.Add("startdate", new GASearchParm("startdate", DateTime.Today, Dramelio.Financial.Accounts.DocumentType.Invalid, GaControlType.DateTimePicker));
                    _SearchParm.Add("enddate", new GASearchParm("enddate", DateTime.Today, Dramelio.Financial.Accounts.DocumentType.Invalid, GaControlType.DateTimePicker));
                    _SearchParm.Add("archiveid", new GASearchParm("archiveid", -1, Dramelio.Financial.Accounts.DocumentType.Invalid, GaControlType.ComboBox));
                    _SearchParm.Add("categoryid", new GASearchParm("categoryid", -1, Dramelio.Financial.Accounts.DocumentType.Invalid, GaControlType.NumricTextBox));
                }

                return _SearchParm;
            }
        }

        private Dictionary<string, GASearchParm> _SearchParm;

        /// <summary>
        /// Reads the selling query in descending quantity and amount order, except for the time
        /// report, which is ordered by hour. Quantities go through a conversion so decimal columns
        /// also work.
        /// </summary>
        private void GetBestSellingReport()
        {
            string sSQL = null;
            IDataReader reader;
            ItemAnalysisItem item;
            // Uses the non-short-circuit |, which evaluates both comparisons but gives the same
            // result as ||.
            if (Type == ReportType.BestSellingTime | Type == ReportType.SlowSellingTime)
            {
                sSQL = GetSellingTimeReportSQL();
                // Time rows are ordered by hour and then by amount, both ascending, not by
                // quantity.
                sSQL += "  ORDER BY VB.OrderHour ,Amount ";
            }
            else
            {
                sSQL = GetSellingReportSQL();
                sSQL += " ORDER BY QTY DESC, Amount DESC ";
            }

            // Called after the SQL is built and before reading, so rows from an earlier search are
            // not mixed in.
            Clear();
            try
            {
                using (reader = DbTools.ExecuteReader(sSQL, BaseParms, DataCon.ConnectionString))
                {
                    while (reader.Read())
                    {
                        item = new ItemAnalysisItem(reader.GetString(0));
                        switch (this.Type)
                        {
                            case Dramelio.Reports.ReportType.BestSellingEmployees:
                                item.EmployeeID = reader.GetInt32(1);
                                break;
                            case Dramelio.Reports.ReportType.BestSellingCategories:
                                item.CategoryID = reader.GetInt32(1);
                                break;
                            case Dramelio.Reports.ReportType.BestSellingItems:
                                item.ItemID = reader.GetInt32(1);
                                break;
                            //OrderHour
                            case Dramelio.Reports.ReportType.BestSellingTime:
                                item.OrderHour = reader.GetInt32(1);
                                break;
                            default:
                                break;
                        }


                        if (!reader.IsDBNull(2)) item.Value = reader.GetDecimal(2);

                        // Converted, so an int or a decimal quantity column both read.
                        if (!reader.IsDBNull(3)) item.SalesQty = AConv.ToDecimal(reader.GetValue(3));

                        if (IsHourly && reader.FieldCount > 4 && !reader.IsDBNull(4)) item.OrderHour = reader.GetInt32(4);
                        tot1 += item.SalesQty;
                        tot2 += item.Value;

                        this.ReportList.Add(item);
                    }
                }

            }
            catch (Exception)
            {

                // Rethrows with the original stack trace, so callers see the same failure as
                // without the try block.
                throw;
            }
        }


        /// <summary>
        /// Fixes the report type and row limit at creation. The parameterless constructor leaves
        /// both at their defaults until they are set.
        /// </summary>
        public ItemsReport(ReportType rptType, int MaxReturn)
        {
            this.Type = rptType;
            this.MaxReturn = MaxReturn;
        }
        public ItemsReport() { }
    }

}
