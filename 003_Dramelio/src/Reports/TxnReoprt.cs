/*
 * Produces analysis rows for best-selling and slow-selling sales reports, and for an inventory
 * listing, as ItemAnalysisItem entries in ReportList. Search picks a loader by the inherited Type.
 * The sales loaders build SQL through GetSellingReportSQL or GetSellingTimeReportSQL, append an
 * ordering, run it with BaseParms and map each row onto an item by column position. Column 0 is
 * read as the label, column 1 as the grouping key chosen by Type, columns 2 and 3 as amount and
 * quantity, and column 4 as the hour when IsHourly is set. MaxReturn, StartDate, EndDate and
 * ArchiveID decide the row limit and the WHERE clause.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data.SqlClient;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Financial.Txns;
using System.Data;
using System.Data.OleDb;
using Dramelio.Common.Caching;

namespace Dramelio.Reports
{
    /// <summary>
    /// Builds sales reports from SalesItems for the current Type. Each report query fills rows
    /// through Clear and a reader loop, adding each row to ReportList.
    /// </summary>
    public class TxnReoprt : Reporter, IReporter
    {

        /// <summary>
        /// Stays null until ReportList is first read, which creates it.
        /// </summary>
        private List<ItemAnalysisItem> _ReportList;

        /// <summary>
        /// Sets Type and MaxReturn so Search can run right away. A MaxReturn of 0 puts no TOP limit
        /// on the generated SQL.
        /// </summary>
        public TxnReoprt(ReportType rptType, int MaxReturn)
        {
            IsHourly = false;
            base.Type = rptType;
            this.MaxReturn = MaxReturn;
        }
        /// <summary>
        /// Type and MaxReturn keep their base defaults here and must be set through the base
        /// members before Search.
        /// </summary>
        public TxnReoprt()
        {
            IsHourly = false;
        }

        /// <summary>
        /// Never returns null. The first read creates an empty list, and later reads return that
        /// same instance, which the loaders append to.
        /// </summary>
        public virtual   List<ItemAnalysisItem> ReportList
        {
            get
            {
                if (_ReportList == null)
                    _ReportList = new List<ItemAnalysisItem>();
                return _ReportList;
            }
        }

        /// <summary>
        /// Builds a new SortBList from ReportList on every read, so two reads give two different
        /// objects.
        /// </summary>
        public virtual   SortBList<ItemAnalysisItem> SortableReportList
        {
            get 
            {
                SortBList<ItemAnalysisItem> srt = new SortBList<ItemAnalysisItem>(ReportList);
                return srt;
            }
        }

        private bool ago;
        /// <summary>
        /// When true, GetSellingReportSQL adds OrderHour to both the select list and the GROUP BY,
        /// and the loaders read column 4 as the hour. Both constructors start it as false.
        /// </summary>
        public virtual bool IsHourly  
        {
            get { return ago; }
            set { ago = value; }
        }
        private Dictionary<string, GASearchParm> _SearchParm;
        /// <summary>
        /// Built once on first read and cached after that, so changes made to its entries persist
        /// across later reads. It holds three entries: startdate and enddate default to today and
        /// use date pickers, and archiveid defaults to -1 and uses a combo box.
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
                }

                return _SearchParm;
            }
        }

        /// <summary>
        /// Best-selling types are sorted by quantity descending and slow-selling types ascending,
        /// and ItemsInventory reads ItemsBalance. BestSplit, SlowSplit and any type not listed
        /// return without running a query.
        /// </summary>
        public virtual void Search(SqlParameter[] parms)
        {
            switch (this.Type)
            {
                case ReportType.BestSellingItems:
                case ReportType.BestSellingCategories:
                case ReportType.BestSellingEmployees:
                case ReportType.BestSellingTime:
                    {
                        GetBestSellingReport();
                        break;
                    }
                case ReportType.ItemsInventory:
                    {
                        GetItemsInventory();
                        break;
                    }
                case ReportType.SlowSellingItems:
                case ReportType.SlowSellingCategories:
                case ReportType.SlowSellingEmployees:
                case ReportType.SlowSellingTime:
                    {
                        GetWorstSellingReport();
                        break;
                    }
                case ReportType.BestSplit:
                    {
                        break;
                    }
                case ReportType.SlowSplit:
                    {
                        break;
                    }
            }

        }



        /// <summary>
        /// Orders by QTY and then Amount ascending, so the smallest sellers come first. With
        /// MaxReturn 10, TOP 10 keeps the ten lowest quantities.
        /// </summary>
        private void GetWorstSellingReport()
        {
            Clear();
            string SQL = null;
            // The time query returns HourStr, OrderHour, Amount and QTY. The other query returns
            // Name from the joined table and then the inner columns.
            if (Type == ReportType.SlowSellingTime)
            {
                SQL = GetSellingTimeReportSQL();
                SQL = SQL + " ORDER BY QTY Asc, Amount Asc ";
            }
            else
            {
                SQL = GetSellingReportSQL();
                SQL = SQL + " ORDER BY QTY Asc, Amount Asc ";
            }
            using (IDataReader reader = DbTools.ExecuteReader(SQL, BaseParms, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    // Column 0 is Name or HourStr. GetString throws if that column is null.
                    ItemAnalysisItem item = new ItemAnalysisItem(reader.GetString(0));
                    switch (this.Type)
                    {
                        case ReportType.SlowSellingEmployees:
                            {
                                // Column 1 is the grouping key from the inner select, and it is
                                // read without a null check.
                                item.EmployeeID = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.SlowSellingCategories:
                            {
                                item.CategoryID = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.SlowSellingItems:
                            {
                                item.ItemID = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.SlowSellingTime:
                            {
                                item.OrderHour = reader.GetInt32(1);
                                break;
                            }                       
                    }
                    // Columns 2 and 3 are Sum(Amount) and SUM(QTY). A null value leaves the item's
                    // default in place.
                    if (!reader.IsDBNull(2))
                    {
                        item.Value = reader.GetDecimal(2);
                    }
                    if (!reader.IsDBNull(3))
                    {
                        item.SalesQty = reader.GetInt32(3);
                    }

                    // Only the hourly form of GetSellingReportSQL has a fifth column. The time
                    // query has only four columns, so the FieldCount check skips this step for it.
                    if (IsHourly && reader.FieldCount > 4 && !reader.IsDBNull(4))
                    {
                        item.OrderHour = reader.GetInt32(4);
                    }
                    this.ReportList.Add(item);
                }
            }
        }
        /// <summary>
        /// Uses SELECT *, so the mapping depends on the column order of ItemsBalance: 0 label, 1
        /// sold quantity, 2 imported, 3 on hand, 4 reorder, 5 description, 6 item ID. Imported and
        /// reorder quantities are stored as strings.
        /// </summary>
        private void GetItemsInventory() 
        {
            Clear();
            string SQL = "Select * from ItemsBalance";
            using (IDataReader reader = DbTools.ExecuteReader(SQL, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    ItemAnalysisItem item = new ItemAnalysisItem(reader.GetString(0));
                    if (!reader.IsDBNull(1))
                    {
                        item.SalesQty = reader.GetInt32(1);
                    }
                    if (!reader.IsDBNull(2))
                    {
                        item.ImportedQty = reader.GetInt32(2).ToString();
                    }
                    if (!reader.IsDBNull(3))
                    {
                        item.OnHandQty = reader.GetInt32(3);
                    }
                    if (!reader.IsDBNull(4))
                    {
                        item.ReorderQty = reader.GetInt32(4).ToString();
                    }
                    if (!reader.IsDBNull(5))
                    {
                        item.Description = reader.GetString(5);
                    }

                    if (!reader.IsDBNull(6))
                    {
                        item.ItemID = reader.GetInt32(6);
                    }
                    this.ReportList.Add(item);

                }
            }

        }

        /// <summary>
        /// Returns SQL Query for Selling Time Report.
        /// </summary>
        private string GetSellingTimeReportSQL()
        {
            string SQL = null;
            // Turns OrderHour into a label. For example, 0 gives "12 AM", 9 gives "9 AM", 12
            // gives "12 PM" and 15 gives "3 PM".
            const string Froms = " CASE"
                                    + " WHEN VB.OrderHour = 0  THEN  '12 AM' "
                                    + " WHEN VB.OrderHour < 12 THEN  Cast(VB.OrderHour as varchar) +' AM' "
                                    + " WHEN VB.OrderHour = 12 THEN  '12 PM' "
                                    + " WHEN VB.OrderHour > 12  THEN Cast(VB.OrderHour - 12 as varchar)+' PM' "
                                    + " END AS HourStr ";

            // A MaxReturn of 0 adds nothing here, while 25 yields " SELECT   Top 25" followed by
            // the CASE expression.
            SQL = " SELECT  "
                + ((MaxReturn == 0) ? "" : " Top " + MaxReturn);
            SQL = SQL + Froms + "   ,VB.* from (";
            SQL = SQL + " select  OrderHour, Sum(Amount) Amount, SUM(QTY) QTY    ";
            SQL = SQL + " from SalesItems   ";
            // The date range wins when both dates are past MinValue. Otherwise ArchiveID greater
            // than 0 picks that archive, and 0 picks rows with no archive. A negative ArchiveID,
            // such as -1, adds no WHERE, so all of SalesItems is grouped.
            if (StartDate > DateTime.MinValue && EndDate > DateTime.MinValue)
            {
                SQL = SQL + " Where  ArchiveDate Between @StartDate And @EndDate ";
            }
            else if (ArchiveID > 0)
            {
                SQL = SQL + " Where  ArchiveID = " + ArchiveID;
            }
            else if (ArchiveID == 0)
            {
                SQL = SQL + " Where  ArchiveID is null";
            }
          
            // Grouping by OrderHour alone gives one row per hour. The outer filter then drops the
            // group whose hour is null.
            SQL = SQL + " Group By  OrderHour";
            SQL = SQL + " ) VB where VB.OrderHour Is not null ";
            return SQL;
        }
        /// <summary>
        /// Builds the query for item, category and employee reports, and any other Type throws. The
        /// outer select takes Name from the joined table plus every inner column, so the reader
        /// sees Name, key, Amount, QTY and, when IsHourly is set, OrderHour.
        /// </summary>
        private string GetSellingReportSQL()
        {
            string SQL = null;
            string JoinsWTabls = null;
            string big = "";
            switch (this.Type)
            {
                case ReportType.BestSellingEmployees:
                case ReportType.SlowSellingEmployees:
                    {
                        big = "  EmployeeID ";
                        JoinsWTabls = " Inner Join Employees Emps on Vb.EmployeeID = Emps.ID ";
                        break;
                    }
                case ReportType.BestSellingCategories:
                case ReportType.SlowSellingCategories:
                    {
                        big = "  CategoryID ";
                        JoinsWTabls = " Inner Join Categories Cats on Vb.CategoryID = Cats.ID ";
                        break;
                    }
                case ReportType.BestSellingItems:
                case ReportType.SlowSellingItems:
                    {
                        // Item reports group SalesItems by its ID column and join LineItems on
                        // that ID.
                        big = " ID ";
                        JoinsWTabls = " Inner Join LineItems Lits on Vb.ID = Lits.ID ";
                        break;
                    }
                default:
                    {
                        throw new Exception("Invalid Best Selling Report Type");
                    }
            }
                        
            SQL = " SELECT  "
                + ((MaxReturn == 0) ? "" : " Top " + MaxReturn);
            // The inner select has no Name column, so Name resolves against the joined table.
            SQL = SQL + "  Name ,VB.* from (";
            SQL = SQL + " select " + big + ", Sum(Amount) Amount, SUM(QTY) QTY  ";
            if (IsHourly)
            {
                SQL = SQL + " , OrderHour ";
            }

            SQL = SQL + " from SalesItems   ";
            if (StartDate > DateTime.MinValue && EndDate > DateTime.MinValue)
            {
                SQL = SQL + " Where  ArchiveDate Between @StartDate And @EndDate ";
            }
            else if (ArchiveID > 0)
            {
                SQL = SQL + " Where  ArchiveID = " + ArchiveID;
            }
            else if (ArchiveID == 0)
            {
                SQL = SQL + " Where  ArchiveID is null";
            }


            // With IsHourly, grouping by key and hour gives one row per key per hour. For example,
            // an employee with sales at 9 and at 14 gets two rows.
            SQL = SQL + " Group By " + big;
            if (IsHourly)
            {
                SQL = SQL + " , OrderHour ";
            }
            SQL = SQL + " ) VB ";
            // The inner join drops any sum whose key has no matching row in the joined table.
            SQL = SQL + JoinsWTabls;

            return SQL;
        }
        /// <summary>
        /// Builds the SQL before calling Clear, so if GetSellingReportSQL throws for an unsupported
        /// Type, Clear is never reached. The descending sort puts the highest QTY first, and Amount
        /// breaks ties.
        /// </summary>
        private void GetBestSellingReport()
        {
            string SQL = null;
            if (Type == ReportType.BestSellingTime || Type == ReportType.SlowSellingTime)
            {
                SQL = GetSellingTimeReportSQL();
                SQL = SQL + " ORDER BY QTY DESC, Amount DESC ";
            }
            else
            {
                SQL = GetSellingReportSQL();
                SQL = SQL + " ORDER BY QTY DESC, Amount DESC ";
            }

            Clear();
            using (IDataReader reader = DbTools.ExecuteReader(SQL, BaseParms, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    ItemAnalysisItem item = new ItemAnalysisItem(reader.GetString(0));
                    switch (this.Type)
                    {
                        case ReportType.BestSellingEmployees:
                            {
                                item.EmployeeID = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.BestSellingCategories:
                            {
                                item.CategoryID = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.BestSellingItems:
                            {
                                item.ItemID = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.BestSellingTime:
                            {
                                item.OrderHour = reader.GetInt32(1);
                                break;
                            }
                        case ReportType.BestSplit:
                            {
                                break;
                            }
                    }
                    if (!reader.IsDBNull(2))
                    {
                        item.Value = reader.GetDecimal(2);
                    }
                    if (!reader.IsDBNull(3))
                    {
                        item.SalesQty = reader.GetInt32(3);
                    }

                    if (IsHourly && reader.FieldCount > 4 && !reader.IsDBNull(4))
                    {
                        item.OrderHour = reader.GetInt32(4);
                    }
                    this.ReportList.Add(item);

                }
            }
        }
    }
}
