using System;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using Dramelio.Common.Caching;
using Dramelio.Data;
using Dramelio.Data.Search;
using Dramelio.Order;
using Dramelio.Reminders;
using Dramelio.Templates;

namespace Dramelio.Reports
{
    /// <summary>
    /// Base of the report classes: the report's type, period (dates or archive), row limit and
    /// filters, its result list, and the report views (GetView) the reports select from.
    /// </summary>
    public class Reporter : TORVARABase, IReporter
    {
        protected ItemObjects m_ResultList;
        /// <summary>
        /// The table type a cases report is restricted to (Unspesified: all).
        /// </summary>
        protected TableType crTableType = TableType.Unspesified;
        /// <summary>
        /// The case status a cases report is restricted to (UnSpecified: all).
        /// </summary>
        protected CaseStatus CaseStatusRp = CaseStatus.UnSpecified;
        private SearchEngine _Engine;
        private Dictionary<string, GASearchParm> _FilterParms;

        public virtual ReportType Type { get; set; }
        public virtual int MaxReturn { get; set; }
        public virtual DateTime StartDate { get; set; }
        public virtual DateTime EndDate { get; set; }
        public virtual int ArchiveID { get; set; }
        public virtual bool IsDateGrouped { get; set; }
        public virtual DateFrequentlyType DateGroupType { get; set; }
        /// <summary>
        /// Whether the report groups its rows by business date.
        /// </summary>
        public virtual bool GroupByDate { get; set; }
        /// <summary>
        /// The parameters the report's queries run with.
        /// </summary>
        public virtual IDataParameter[] BaseParms { get; protected set; }

        public virtual SearchEngine Engine
        {
            get { return _Engine ?? (_Engine = new SearchEngine()); }
        }

        public virtual ItemObjects ReportList
        {
            get { return m_ResultList ?? (m_ResultList = new ItemObjects()); }
        }

        public virtual object SortableReportList
        {
            get { return new SortBList<ItemObject>(ReportList); }
        }

        public virtual Dictionary<string, GASearchParm> FilterParms
        {
            get
            {
                if (_FilterParms == null)
                {
                    _FilterParms = new Dictionary<string, GASearchParm>();
                    _FilterParms.Add("startdate", new GASearchParm("startdate", DateTime.Today));
                    _FilterParms.Add("enddate", new GASearchParm("enddate", DateTime.Today));
                    _FilterParms.Add("archiveid", new GASearchParm("archiveid", -1));
                }
                return _FilterParms;
            }
        }

        public virtual void Clear()
        {
            m_ResultList = new ItemObjects();
        }

        /// <summary>
        /// Takes the period from the parameters (startdate, enddate, archiveid) and keeps them for
        /// the report's queries; a subclass runs its query on top of this.
        /// </summary>
        public virtual object Generate(DbParameter[] parms)
        {
            BaseParms = parms;
            if (parms != null)
                foreach (DbParameter p in parms)
                {
                    string name = p.ParameterName.Trim().TrimStart('@').ToLower();
                    if (name == "startdate") StartDate = AConv.ToDateTime(p.Value);
                    if (name == "enddate") EndDate = AConv.ToDateTime(p.Value);
                    if (name == "archiveid") ArchiveID = AConv.ToInt(p.Value);
                }
            return ReportList;
        }

        /// <summary>
        /// Nothing to print in the base; a report with a printed form overrides this.
        /// </summary>
        public virtual void Print()
        {
        }

        #region Views

        /// <summary>
        /// Returns the SQL of a report view, restricted by the given parameters: startdate and
        /// enddate (a business-date range, passed on as parameters through BaseParms), archiveid
        /// (one archive; 0 the open shift), maxreturn (top rows) and ishourly (per order hour).
        /// The sales views are whole statements (Name, key, Amount, QTY[, OrderHour]); the
        /// hourly view is a derived table to select from.
        /// </summary>
        protected internal virtual string GetView(RptSqlViewType type, SqlParameter[] parms)
        {
            bool dates = false, hourly = false;
            int? archive = null;
            int top = 0;
            if (parms != null)
                foreach (SqlParameter p in parms)
                {
                    switch (p.ParameterName.Trim().TrimStart('@').ToLower())
                    {
                        case "startdate":
                            dates = true;
                            AddBaseParm("StartDate", p.Value);
                            break;
                        case "enddate":
                            dates = true;
                            AddBaseParm("EndDate", p.Value);
                            break;
                        case "archiveid": archive = AConv.ToInt(p.Value); break;
                        case "maxreturn": top = AConv.ToInt(p.Value); break;
                        case "ishourly": hourly = AConv.ToBool(p.Value, false); break;
                    }
                }
            string sql;
            switch (type)
            {
                case RptSqlViewType.SalesItems:
                case RptSqlViewType.SalesCategories:
                case RptSqlViewType.SalesEmployees:
                    string key = " ID ", join = " Inner Join LineItems Lits on VB.ID = Lits.ID ";
                    if (type == RptSqlViewType.SalesCategories)
                    {
                        key = " CategoryID ";
                        join = " Inner Join Categories Cats on VB.CategoryID = Cats.ID ";
                    }
                    else if (type == RptSqlViewType.SalesEmployees)
                    {
                        key = " EmployeeID ";
                        join = " Inner Join Employees Emps on VB.EmployeeID = Emps.ID ";
                    }
                    sql = " SELECT " + (top > 0 ? " Top " + top : "") + " Name, VB.* from ( select " + key + ", Sum(Amount) Amount, Sum(QTY) QTY "
                        + (hourly ? ", OrderHour " : "") + " from SalesItems " + SalesFilter(dates, archive)
                        + " Group By " + key + (hourly ? ", OrderHour " : "") + " ) VB " + join;
                    return sql;
                case RptSqlViewType.SalesItemsHourly:
                    return " ( select OrderHour, Sum(Amount) Amount, Sum(QTY) QTY from SalesItems " + SalesFilter(dates, archive) + " Group By OrderHour ) ";
                case RptSqlViewType.ChekCases:
                    sql = " select Cs.ID, Cs.GuestCount, Tbs.TableType, Cs.Status from {0} Cs Inner Join Tables Tbs on Tbs.TableID = Cs.TableID ";
                    break;
                case RptSqlViewType.ChekCasesItemsFoxPro:
                    sql = " select CE.CaseID, CE.Value, CET.ItemType, Tbs.TableType, Cs.Status from {1} CE Inner Join {0} Cs on Cs.ID = CE.CaseID "
                        + " Inner Join CasesExpenseTypes CET on CET.CaseExpenseTypeID = CE.CaseExpenseTypeID Inner Join Tables Tbs on Tbs.TableID = Cs.TableID ";
                    break;
                case RptSqlViewType.GetReceiptText:
                    sql = " select U.CaseID, U.Title, U.Value, Cs.Status from CasesUdfs U Inner Join {0} Cs on Cs.ID = U.CaseID ";
                    break;
                default:
                    throw new ArgumentException("No report view " + type);
            }
            // The case views: the open shift from the current tables, an archive or a date range
            // of archived business days from the archive tables.
            if (dates)
                return string.Format(sql, "Cases", "CasesExpenses") + " Inner Join Archives Arcs on Arcs.ArchiveID = Cs.ArchiveID Where Arcs.BusinessDate Between @StartDate And @EndDate ";
            if (archive.GetValueOrDefault() > 0)
                return string.Format(sql, "Cases", "CasesExpenses") + " Where Cs.ArchiveID = " + archive.Value;
            return string.Format(sql, "CurrentCases", "CurrentCasesExpenses");
        }

        private static string SalesFilter(bool dates, int? archive)
        {
            if (dates) return " Where ArchiveDate Between @StartDate And @EndDate ";
            if (archive.HasValue && archive.Value > 0) return " Where ArchiveID = " + archive.Value;
            if (archive.HasValue && archive.Value == 0) return " Where ArchiveID is null ";
            return "";
        }

        private void AddBaseParm(string name, object value)
        {
            var list = new List<IDataParameter>();
            if (BaseParms != null)
                foreach (IDataParameter b in BaseParms)
                    if (string.Compare(b.ParameterName.TrimStart('@'), name, true) != 0) list.Add(b);
            list.Add(new SqlParameter(name, value));
            BaseParms = list.ToArray();
        }

        #endregion

        #region IReporter
        object IReporter.ReportList { get { return ReportList; } }
        Dictionary<string, GASearchParm> IReporter.FitlerParms { get { return FilterParms; } }
        IDbDataParameter[] IReporter.BaseParms
        {
            get { return BaseParms == null ? null : System.Linq.Enumerable.ToArray(System.Linq.Enumerable.OfType<IDbDataParameter>(BaseParms)); }
        }
        #endregion
    }
}
