/*
 * Turns a stored report definition into a DataTable. The definition holds SQL text with marker
 * strings, optional date grouping and a tag-style ExtendedProperites string. Every Search overload
 * ends in BaseSearch, which runs on SQL or TotalSQL. BaseSearch calls BeforeSearch (text cleanup,
 * TOP and date expressions) and SetDateTime, then CheckArchConst, then builds a WHERE clause from
 * the parameters before DbTools.Fill runs it. Column and chart display settings are parsed lazily
 * from the property strings on first access and cached. Save gives a new report the next free Type
 * number and resets the Reports cache.
 */
namespace Dramelio.Reports
{
    using Dramelio.Common;
    using Dramelio.Common.Caching;
    using Dramelio.Data;
    using Dramelio.Data.Attributes;
    using Dramelio.Data.Tools;
    using Dramelio.Exceptions;
    using Dramelio.Reminders;
    using System;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Data.SqlClient;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Xml.Serialization;

    /// <summary>
    /// XmlRoot names the element used for XML serialization. DBTable names the Reports table and
    /// ReportID, and Load's where clause filters on that ReportID column.
    /// </summary>
    [Serializable, XmlRoot("Reports"), DBTable("Reports", new string[] { "ReportID" }, "ReportID", "FillPricekey")]
    public class Report : TORVARABase
    {
        // Markers that CheckArchConst replaces inside the SQL text. The methods below search for
        // the literal strings, not these constants, so a change to a marker has to be made in both
        // places.
        private const string ArchJoingPhraze = "--!ArchJoin--";
        private const string ArchNoDatePhraze = "--!NoDateArchiveConst--";
        private const string ArchOpPhraze = "--!ArchiveConst--";
        private const string ArchPhraze = "--ArchiveConst--";
        // Built on first read of ChartAttributes and then reused, even if ExtendedProperites
        // changes later.
        private Report.ChartAttribute _ChartAtt;
        // Child reports, loaded on first read of Childrens.
        private ReportCollection _Childrens;
        // Grid column settings keyed by column index, parsed from the "<cln" tag of
        // ExtendedProperites.
        private Dictionary<int, ReportColumnAttributes> _ColumnsAtt;
        private string _GroupByClause;
        // Cached split of BaseSql into words. While it is non-null, PrepSQL does nothing. Fill and
        // the SQL and TotalSQL setters set it back to null.
        private string[] _StatmentWords;
        // Same as _ColumnsAtt, but parsed from TotalExtendedProperites for the totals query.
        private Dictionary<int, ReportColumnAttributes> _TotalColumnsAtt;
        private bool _isDateGrouped;
        private string _extendedProperites;
        private string _totalExtendedProperites;
        private bool _isChartAvaliable;
        private bool _isGridAvaliable;
        private bool _showDelete;
        // Row limit that BeforeSearch applies as TOP n, but only when EnableMaxReturn is true and
        // the value is above zero.
        private int _maxReturn;
        private int _defaultMaxReturn;
        private int _reportID;
        private string _customField1;
        private string _customField2;
        private string _customField3;
        private string _reportTitle;
        private string _dateField;
        private string _orderByClause;
        private int _parentID;
        private ObjectStatus _status;
        private string _baseSql;
        private string _baseTotalSql;
        private CustomReportType _type;
        private CustomReportGroupType _groupType;
        private DateFrequentlyType _dateGroupType;
        // Column property codes inside a "<cln" entry. AddColnProp compares them after
        // upper-casing the name, so "t" and "T" both set the title.
        private const string clnAlignProp = "A";
        private const string clnAutoSzMode = "SZ";
        private const string clnBold = "BLD";
        private const string clnFormat = "FR";
        private const string clnFrozen = "FZ";
        private const string clnHide = "HD";
        private const string clnTitleProp = "T";
        private const string clnWrap = "WR";
        // Flag words searched for in ExtendedProperites by the boolean properties below. The match
        // is a case-insensitive substring test.
        private const string DisableArchiveWord = "DisableArchive";
        private const string DisableGroupingWord = "DisableGrouping";
        private const string DisableIntervalWord = "DisableInterval";
        private const string DisableSortingWrd = "DSSort";
        private const string DisableTodayWord = "DisableToday";
        private const string EnableMaxReturnWord = "EnableMR";
        private const string FlippedGVWrd = "FilpGV";
        private const string HideColumnsWrd = "HideColumns";
        // Marker that BeforeSearch swaps for " Top n", or removes when no limit applies.
        private const string MaxReturnCluase = "===MR===";
        private const string ShowTotalColumnWrd = "STotal";
        // Marker that BaseSearch replaces with the WHERE text, with a no-rows condition, or with
        // nothing, depending on dates and archive id.
        private const string UnionWhrCls = "--unionWhereClause--";
        // Marker that shows BaseSearch where to put the generated conditions instead of appending
        // them at the end.
        private const string WhrClause = "===Whr===";

        // A zero id skips loading, so this builds an empty definition.
        public Report()
            : this(0)
        {
        }

        // Sets both strings to empty before any load, so the IndexOf calls on ExtendedProperites
        // have a string to search. Only a positive id triggers Load.
        public Report(int reportID)
        {
            this.BaseSql = "";
            this.ExtendedProperites = "";
            if (reportID > 0)
            {
                this.Load(reportID);
            }
        }

        // Wraps name and value in a SqlParameter and hands it to the overload that skips
        // duplicates.
        private void addParm(string name, object value, ref ArrayList list)
        {
            SqlParameter p = new SqlParameter(name, value);
            this.addParm(p, ref list);
        }

        // Adds p unless a parameter with the same name is already in the list, comparing trimmed
        // and lower-cased names, so the first one added wins. In BaseSearch this means a
        // caller-supplied "startdate" parameter keeps its own value, and the day-widened StartDate
        // is not added.
        private void addParm(IDbDataParameter p, ref ArrayList list)
        {
            foreach (IDbDataParameter parameter in list)
            {
                if (parameter.ParameterName.ToLower().Trim() == p.ParameterName.ToLower().Trim())
                {
                    return;
                }
            }
            list.Add(p);
        }

        // Applies one parsed "<chart" entry to ChartAttributes. The name is matched
        // case-insensitively. The value keeps its case here, unlike column values. Codes not in
        // the switch are ignored.
        private void AddChartProp(int Index, string Name, string value)
        {
            try
            {
                Name = Name.Trim().ToLower();
                // When called from the ChartAttributes getter, _ChartAtt is already assigned, so
                // this returns the same object and does not start parsing again.
                ChartAttribute c = this.ChartAttributes;
                switch (Name.ToUpper())
                {
                    case "T":
                        c.Title = value;
                        break;
                    case "XV":
                        c.ChartXVIndex = AConv.ToInt(value);
                        break;
                    case "YV":
                        c.ChartYVIndex = AConv.ToInt(value);
                        break;
                    case "TV":
                        c.ChartTVIndex = AConv.ToInt(value);
                        break;
                    case "TY":
                        c.ChartType = AConv.ToInt(value);
                        break;
                    case "AX":
                        c.ChartAxType = AConv.ToInt(value);
                        break;
                    case "XTIT":
                        c.XTitle = value;
                        break;
                    case "YTIT":
                        c.YTitle = value;
                        break;
                    case "ADDTYPE":
                        // The integer is cast straight to ChartAddType with no range check.
                        c.AddType = (ChartAddType)AConv.ToInt(value);
                        break;
                    case "BT":
                        c.BarType = AConv.ToInt(value);
                        break;
                    case "BBASE":
                        c.BarBase = AConv.ToInt(value);
                        break;
                    case "LEGVIS":
                        // Any value other than 0 turns the legend on. A value of 0 turns it off.
                        c.LegendVisiblity = AConv.ToInt(value) != 0;
                        break;
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        // Applies one parsed "<cln" entry to the column at Index in either the grid or the totals
        // dictionary. Note that value is lower-cased here, so titles and formats are stored in
        // lower case.
        private void AddColnProp(bool IsTotal, int Index, string Name, string value)
        {
            try
            {
                Name = Name.Trim().ToLower();
                value = value.Trim().ToLower();
                ReportColumnAttributes attributes = null;
                if (IsTotal)
                {
                    // Inside the TotalColumnsAtt getter the field is already assigned, so this
                    // reads the dictionary being filled, not a new one. An index mentioned for the
                    // first time gets an entry with no title, auto-size value 0x10 and middle-left
                    // alignment.
                    if (!this.TotalColumnsAtt.ContainsKey(Index))
                    {
                        this.TotalColumnsAtt.Add(Index, new ReportColumnAttributes(null, 0x10, ContentAlignment.MiddleLeft));
                    }
                    attributes = this.TotalColumnsAtt[Index];
                }
                else
                {
                    if (!this.ColumnsAttributes.ContainsKey(Index))
                    {
                        this.ColumnsAttributes.Add(Index, new ReportColumnAttributes(null, 0x10, ContentAlignment.MiddleLeft));
                    }
                    attributes = this.ColumnsAttributes[Index];
                }
                // BLD, FZ, WR and HD are flags: naming them sets true whatever value follows. T,
                // A, SZ and FR use the value.
                switch (Name.ToUpper())
                {
                    case clnTitleProp:
                        attributes.Title = value;
                        break;
                    case clnAlignProp:
                        attributes.Align = (ContentAlignment)AConv.ToInt(value);
                        break;
                    case clnAutoSzMode:
                        attributes.AutoSizeMode = AConv.ToInt(value);
                        break;
                    case clnBold:
                        attributes.IsBold = true;
                        break;
                    case clnFrozen:
                        attributes.IsFrozen = true;
                        break;
                    case clnWrap:
                        attributes.IsWraped = true;
                        break;
                    case clnHide:
                        attributes.IsHidden = true;
                        break;
                    case clnFormat:
                        attributes.Format = value;
                        break;
                }
            }
            catch (Exception exception)
            {
                throw exception;
            }
        }

        // Prepares the SQL before conditions are added: PrepSQL cleanup, then the TOP limit, then
        // date-group expressions. A leftover max-return marker is removed at the end.
        private void BeforeSearch(ref string bfSQL)
        {
            this.PrepSQL(ref bfSQL);
            // Example with MaxReturn 50: "select ===MR=== a from t" becomes "select  Top 50 a from
            // t". Without the marker, "SELECT a FROM t" becomes "select Top 50  a FROM t".
            // Anything before the first "select" is dropped.
            if (this.EnableMaxReturn && (this.MaxReturn > 0))
            {
                int index = 0;
                index = bfSQL.IndexOf("===MR===");
                if (index > -1)
                {
                    bfSQL = bfSQL.Replace("===MR===", " Top " + this.MaxReturn);
                }
                else
                {
                    index = bfSQL.ToLower().IndexOf("select");
                    if (index >= 0)
                    {
                        bfSQL = "select Top " + this.MaxReturn + " " + bfSQL.Substring(index + 6);
                    }
                }
            }
            // For DateField X, "--X--" becomes the bucket expression from GetDateSQL and "==X=="
            // becomes the grouping list from GetGrpDateSQL. When either returns null,
            // String.Replace removes the marker.
            if (this.IsDateGrouped && !string.IsNullOrEmpty(this.DateField))
            {
                string oldValue = "--" + this.DateField + "--";
                string dateExpression = this.GetDateSQL();
                bfSQL = bfSQL.Replace(oldValue, dateExpression);
                oldValue = "==" + this.DateField + "==";
                dateExpression = this.GetGrpDateSQL();
                bfSQL = bfSQL.Replace(oldValue, dateExpression);
            }
            // Removes the marker when no limit was applied, so the literal never reaches SQL
            // Server.
            bfSQL = bfSQL.Replace("===MR===", " ");
        }

        // Replaces each archive marker in tempSQL. String.Replace changes every occurrence, so
        // each IndexOf test only avoids needless work. The archive id is read from Parms by the
        // helper methods.
        private void CheckArchConst(ref string tempSQL, DateTime StartDate, DateTime endDate, ArrayList Parms)
        {
            if (tempSQL.IndexOf("--ArchiveConst--") > -1)
            {
                tempSQL = tempSQL.Replace("--ArchiveConst--", this.GetDArcConstraint(StartDate, endDate, Parms));
            }
            if (tempSQL.IndexOf("--!ArchiveConst--") > -1)
            {
                tempSQL = tempSQL.Replace("--!ArchiveConst--", this.GetDArcOpConstraint(StartDate, endDate, Parms));
            }
            if (tempSQL.IndexOf("--!NoDateArchiveConst--") > -1)
            {
                string constraint = "";
                // One date is enough to call the helper. But that helper only adds a date range
                // when both dates are set, so with just one date and no archive id the marker
                // still becomes empty.
                if ((StartDate != DateTime.MinValue) || (endDate != DateTime.MinValue))
                {
                    constraint = this.GetDArcOpConstraint(StartDate, endDate, Parms);
                }
                tempSQL = tempSQL.Replace("--!NoDateArchiveConst--", constraint);
            }
            // Picks the join kind: " Inner " when any date is given, " Left  " when none is.
            if (tempSQL.IndexOf("--!ArchJoin--") > -1)
            {
                string joinWord = "";
                if ((StartDate != DateTime.MinValue) || (endDate != DateTime.MinValue))
                {
                    joinWord = " Inner ";
                }
                else
                {
                    joinWord = " Left  ";
                }
                tempSQL = tempSQL.Replace("--!ArchJoin--", joinWord);
            }
        }

        // Fills a DataTable from DestSQl. Steps, in order: marker preparation, date widening,
        // archive constraints, turning parameters into conditions, placing the WHERE text, adding
        // any missing parameters, then appending GroupByClause and OrderByClause. A caller's Parms
        // list is changed in place: entries are added and dotted names are shortened.
        private DataTable BaseSearch(DateTime StartDate, DateTime EndDate, string CustomValue1, string CustomValue2, string CustomValue3, ArrayList Parms, string DestSQl)
        {
            // Starts as null. C# string concatenation treats null as empty, so the first condition
            // needs no special case.
            string whereClause = null;
            bool hasDateCondition = false;
            // Markers are resolved before the copy into bfSQL, so later steps see the TOP and date
            // expressions already in place.
            this.BeforeSearch(ref DestSQl);
            string bfSQL = DestSQl;
            bool hasCompanyIdParm = false;
            DataTable dataTable = null;
            if (Parms == null)
            {
                Parms = new ArrayList();
            }
            // Widens the range to whole days, but only when both dates are set.
            this.SetDateTime(ref StartDate, ref EndDate);
            // A date condition needs DateField. Both dates give BETWEEN. Start alone gives
            // equality with the unwidened start value. End alone adds no condition.
            if (((StartDate > DateTime.MinValue) && (EndDate > DateTime.MinValue)) && !string.IsNullOrEmpty(this.DateField))
            {
                whereClause = whereClause + this.DateField + " Between @StartDate And @Enddate ";
                hasDateCondition = true;
            }
            else if ((StartDate > DateTime.MinValue) && !string.IsNullOrEmpty(this.DateField))
            {
                whereClause = whereClause + this.DateField + " = @StartDate  ";
                hasDateCondition = true;
            }
            // Each custom field holds a column name. Its value becomes a parameter with that name,
            // and the loop below turns it into an equality condition unless SQL already uses it.
            if (!string.IsNullOrEmpty(this.CustomField1) && !string.IsNullOrEmpty(CustomValue1))
            {
                Parms.Add(new SqlParameter(this.CustomField1, CustomValue1));
            }
            if (!string.IsNullOrEmpty(this.CustomField2) && !string.IsNullOrEmpty(CustomValue2))
            {
                Parms.Add(new SqlParameter(this.CustomField2, CustomValue2));
            }
            if (!string.IsNullOrEmpty(this.CustomField3) && !string.IsNullOrEmpty(CustomValue3))
            {
                Parms.Add(new SqlParameter(this.CustomField3, CustomValue3));
            }
            // Runs before CompanyID is added, so archive checks only see the caller's parameters.
            this.CheckArchConst(ref bfSQL, StartDate, EndDate, Parms);
            for (int i = 0; i <= (Parms.Count - 1); i++)
            {
                // Every list element must be a SqlParameter, or this cast throws
                // InvalidCastException.
                SqlParameter parm = (SqlParameter)Parms[i];
                // Parameters the SQL already uses as @name are left for the SQL's own
                // placeholders. The check reads SQL even when DestSQl came from TotalSQL.
                if (this.SQL.ToLower().IndexOf("@" + parm.ParameterName.ToLower()) == -1)
                {
                    // Names that pass this check are pasted into the SQL text. Any other name
                    // stops the search with ArgumentException before a query runs.
                    if (!IsColumnName(parm.ParameterName))
                    {
                        throw new ArgumentException("Invalid column name: " + parm.ParameterName, "Parms");
                    }
                    if (!string.IsNullOrEmpty(whereClause))
                    {
                        whereClause = whereClause + " and ";
                    }
                    // Example: "o.CustomerID" gives the condition "o.CustomerID=@CustomerID", and
                    // the parameter is renamed to "CustomerID" so it matches the placeholder.
                    if (parm.ParameterName.IndexOf(".") > -1)
                    {
                        string parameterName = parm.ParameterName.Substring(parm.ParameterName.IndexOf(".") + 1);
                        whereClause = whereClause + parm.ParameterName + "=@" + parameterName;
                        parm.ParameterName = parameterName;
                    }
                    else
                    {
                        whereClause = whereClause + parm.ParameterName + "=@" + parm.ParameterName;
                    }
                }
                // Checked after the rename, as a substring, so any name containing "companyid"
                // counts.
                if (parm.ParameterName.ToLower().IndexOf("companyid") != -1)
                {
                    hasCompanyIdParm = true;
                }
            }
            if (!hasCompanyIdParm)
            {
                // Added after the loop, so it never becomes a generated condition. It is only used
                // where the SQL itself refers to @CompanyID.
                Parms.Add(new SqlParameter("CompanyID", Services.CurrentCompanyID));
            }
            // One pass that turns each double space into a single one.
            bfSQL = bfSQL.Replace("  ", " ");
            string destSQL = bfSQL;
            bool found = false;
            int archiveId = 0;
            // Looks for an exact "archiveid" name. The last match wins, and its Value must be a
            // boxed int or the cast throws.
            for (int j = 0; j <= (Parms.Count - 1); j++)
            {
                if (((SqlParameter)Parms[j]).ParameterName.ToLower().Trim() == "archiveid")
                {
                    archiveId = (int)((SqlParameter)Parms[j]).Value;
                }
            }
            if (!string.IsNullOrEmpty(whereClause))
            {
                // The whole text is searched for "where ", subqueries included. If found, the
                // conditions go in with "and"; if not, they go in bare.
                if (destSQL.IndexOf("===Whr===") > -1)
                {
                    if (destSQL.ToLower().Trim().IndexOf("where ") > -1)
                    {
                        destSQL = destSQL.Replace("===Whr===", "  and " + whereClause + " ");
                    }
                    else
                    {
                        destSQL = destSQL.Replace("===Whr===", " " + whereClause + " ");
                    }
                }
                else if (destSQL.ToLower().IndexOf("union all") == -1)
                {
                    char[] separator = new char[1] { Convert.ToChar(" ") };
                    string[] words = destSQL.ToLower().Split(separator);
                    if (words.Length > 8)
                    {
                        for (int k = Math.Max(0, words.Length - 20); k <= (words.Length - 1); k++)
                        {
                            if (words[k].Trim().ToLower() == "where")
                            {
                                found = true;
                                break;
                            }
                        }
                    }
                    // If "order by" appears anywhere in the text, none of the generated conditions
                    // are placed in this branch.
                    if (destSQL.ToLower().IndexOf("order by") == -1)
                    {
                        if (destSQL.IndexOf("--unionWhereClause--") > -1)
                        {
                            // The union marker receives the conditions only when both dates are
                            // set. With an archive id, "0 > 1" makes that part return no rows.
                            // Otherwise the marker is removed.
                            if ((StartDate != DateTime.MinValue) && (EndDate != DateTime.MinValue))
                            {
                                whereClause = " where " + whereClause;
                                destSQL = destSQL.Replace("--unionWhereClause--", whereClause);
                            }
                            else if (archiveId > 0)
                            {
                                destSQL = destSQL.Replace("--unionWhereClause--", " where  0 > 1");
                            }
                            else
                            {
                                destSQL = destSQL.Replace("--unionWhereClause--", "");
                            }
                        }
                        else if (!found)
                        {
                            destSQL = destSQL + "  where " + whereClause;
                        }
                        else
                        {
                            destSQL = destSQL + " and " + whereClause;
                        }
                    }
                }
                else
                {
                    // For "union all" SQL, the full condition string is used only when a date
                    // condition was built. Parameter-only conditions are dropped in that case.
                    if (hasDateCondition)
                    {
                        whereClause = " where " + whereClause;
                    }
                    else
                    {
                        whereClause = "";
                    }
                    if (archiveId > 0)
                    {
                        destSQL = destSQL.Replace("--unionWhereClause--", " where  0 > 1");
                    }
                    else
                    {
                        destSQL = destSQL.Replace("--unionWhereClause--", whereClause);
                    }
                }
            }
            // Clears the marker when no conditions were placed, so it does not reach the server.
            if (destSQL.IndexOf("===Whr===") > -1)
            {
                destSQL = destSQL.Replace("===Whr===", "");
            }
            // addParm skips this if the caller already passed a StartDate. When no start date is
            // given but the text mentions "startdate", a fixed early date is added so the
            // placeholder still has a value.
            if (StartDate > DateTime.MinValue)
            {
                this.addParm("StartDate", StartDate, ref Parms);
            }
            else if (destSQL.ToLower().IndexOf("startdate") > -1)
            {
                found = false;
                for (int m = 0; m <= (Parms.Count - 1); m++)
                {
                    if (((SqlParameter)Parms[m]).ParameterName.ToLower() == "startdate")
                    {
                        found = true;
                        break;
                    }
                }
                if (!found)
                {
                    this.addParm("StartDate", new DateTime(1800, 1, 1), ref Parms);
                }
            }
            // Same as for StartDate. A caller's EndDate parameter keeps its own time even though
            // EndDate was widened to 23:59:59.
            if (EndDate > DateTime.MinValue)
            {
                this.addParm("EndDate", EndDate, ref Parms);
            }
            else if (destSQL.ToLower().IndexOf("enddate") > -1)
            {
                found = false;
                for (int n = 0; n <= (Parms.Count - 1); n++)
                {
                    if (((SqlParameter)Parms[n]).ParameterName.ToLower() == "enddate")
                    {
                        found = true;
                        break;
                    }
                }
                if (!found)
                {
                    this.addParm("EndDate", new DateTime(1800, 1, 1), ref Parms);
                }
            }
            if (!string.IsNullOrEmpty(destSQL))
            {
                // Group and order clauses always go after the WHERE text. GroupByClause expands
                // its own date marker when read.
                destSQL = destSQL + " " + this.GroupByClause;
                destSQL = destSQL + " " + this.OrderByClause;
                DataTable table = new DataTable();
                // Reading ChartAttributes here also triggers parsing of the "<chart" tag if that
                // has not happened yet.
                if (this.IsChartAvaliable)
                {
                    table.TableName = this.ChartAttributes.Title;
                }
                else
                {
                    table.TableName = this.ReportTitle;
                }
                // Only this exact "Group BY" spelling matches, because Replace is case-sensitive.
                destSQL = destSQL.Replace("Group BY", "\n Group By ");
                // Removes union markers that the branches above left behind, for example when
                // "order by" skipped placement.
                destSQL = destSQL.Replace("--unionWhereClause--", "");
                // ArrayList.ToArray(typeof(SqlParameter)) throws if any element is a different
                // type.
                DbTools.Fill(ref table, destSQL, DataCon.ConnectionString, (SqlParameter[])Parms.ToArray(typeof(SqlParameter)));
                dataTable = table;
            }
            // Null is returned only when the prepared SQL text is empty.
            return dataTable;
        }

        // Accepts dotted names whose parts are non-empty, do not start with a digit, and contain
        // only letters, digits, '_', '#' or '$'. Examples: "o.CustomerID" passes. "a..b" fails on
        // the empty part. "1x" fails on the digit. "Name desc" fails on the space.
        private static bool IsColumnName(string name)
        {
            if (string.IsNullOrEmpty(name))
            {
                return false;
            }
            foreach (string part in name.Split('.'))
            {
                if (part.Length == 0 || char.IsDigit(part[0]))
                {
                    return false;
                }
                foreach (char c in part)
                {
                    if (!char.IsLetterOrDigit(c) && c != '_' && c != '#' && c != '$')
                    {
                        return false;
                    }
                }
            }
            return true;
        }

        // Builds the first condition for the "--ArchiveConst--" marker, so there is no leading
        // And. A positive archive id wins over dates. Both dates give a BusinessDate range.
        // Otherwise the result is empty.
        private string GetDArcConstraint(DateTime StDate, DateTime enDate, ArrayList Parms)
        {
            int archiveId = 0;
            if (Parms != null)
            {
                for (int i = 0; i <= (Parms.Count - 1); i++)
                {
                    SqlParameter parameter = (SqlParameter)Parms[i];
                    // A substring match, so any name containing "archiveid" counts. Only the first
                    // such parameter is read.
                    if (parameter.ParameterName.ToLower().IndexOf("archiveid") > -1)
                    {
                        archiveId = AConv.ToInt(parameter.Value);
                        break;
                    }
                }
            }
            if (archiveId > 0)
            {
                return " Archives.ArchiveID=@ArchiveID";
            }
            if ((StDate != DateTime.MinValue) && (enDate != DateTime.MinValue))
            {
                return " BusinessDate Between @StartDate And @Enddate ";
            }
            return "";
        }

        // Same rules as GetDArcConstraint, but each result starts with " And " because it follows
        // an existing condition.
        private string GetDArcOpConstraint(DateTime StDate, DateTime enDate, ArrayList Parms)
        {
            int archiveId = 0;
            if (Parms != null)
            {
                for (int i = 0; i <= (Parms.Count - 1); i++)
                {
                    SqlParameter parameter = (SqlParameter)Parms[i];
                    if (parameter.ParameterName.ToLower().IndexOf("archiveid") > -1)
                    {
                        archiveId = AConv.ToInt(parameter.Value);
                        break;
                    }
                }
            }
            if (archiveId > 0)
            {
                return " And Archives.ArchiveID=@ArchiveID ";
            }
            if ((StDate != DateTime.MinValue) && (enDate != DateTime.MinValue))
            {
                return " And BusinessDate Between @StartDate And @Enddate ";
            }
            return "";
        }

        // Builds the SQL expression that replaces "--DateField--" markers and date markers in
        // GroupByClause. It turns the date into a bucket key. Daily gives a yyyyMMdd string, with
        // REPLICATE padding each part to its width, so month 3 becomes '03'. Monthly gives yyyyMM
        // followed by '01'. Yearly gives Year().
        private string GetDateSQL()
        {
            string str = null;
            if (this.IsDateGrouped)
            {
                switch (this.DateGroupType)
                {
                    case DateFrequentlyType.Daily:
                        {
                            str = " ( REPLICATE('0', 4 - DATALENGTH(CAST(Year( " + this.DateField + ") as VARCHAR)) ) + CAST(Year(" + this.DateField + ") as VARCHAR) ";
                            str = string.Concat(new string[] { str, " +  REPLICATE('0', 2 - DATALENGTH(CAST(Month( ", this.DateField, ") as VARCHAR)) ) + CAST(Month(", this.DateField, ") as VARCHAR) " });
                            str = string.Concat(new string[] { str, " + REPLICATE('0', 2 - DATALENGTH(CAST(Day( ", this.DateField, ") as VARCHAR)) ) + CAST(Day(", this.DateField, ") as VARCHAR))   " });
                            break;
                        }
                    case DateFrequentlyType.Weekly:
                        {
                            // DateAdd moves back by -(datepart(dw)) % 7 days. Example: weekday
                            // value 3 gives -3 and a shift back of three days; value 7 gives 0 and
                            // no shift.
                            str = string.Concat(new string[] { " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw,  ", this.DateField, ")) % 7 , ", this.DateField, ")) " });
                            break;
                        }
                    case DateFrequentlyType.Biweekly:
                    case DateFrequentlyType.Bimonthly:
                        {
                            // Biweekly and bimonthly produce no expression. Replacing a marker
                            // with null removes it.
                            str = null;
                            break;
                        }
                    case DateFrequentlyType.Monthly:
                        {
                            str = string.Concat(new string[] { "  (REPLICATE('0', 4 - DATALENGTH(CAST(Year( ", this.DateField, ") as VARCHAR)) ) + CAST(Year(", this.DateField, ") as VARCHAR)  +  REPLICATE('0', 2 - DATALENGTH(CAST(Month( ", this.DateField, ") as VARCHAR)) ) + CAST(Month(", this.DateField, ") as VARCHAR)  +  '01')  " });
                            break;
                        }
                    case DateFrequentlyType.Yearly:
                        {
                            str = "  Year(" + this.DateField + ") ";
                            break;
                        }
                    default:
                        {
                            // Unlisted values use the same weekly expression.
                            str = string.Concat(new string[] { " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw, ", this.DateField, ")) % 7 , ", this.DateField, ")) " });
                            break;
                        }
                }
            }
            else
            {
                str = "  " + this.DateField + " ";
            }
            return str;
        }

        // Builds the replacement for "==DateField==" markers. It matches GetDateSQL except for the
        // weekly and default cases.
        private string GetGrpDateSQL()
        {
            string str = null;
            if (this.IsDateGrouped)
            {
                switch (this.DateGroupType)
                {
                    case DateFrequentlyType.Daily:
                        {
                            str = " ( REPLICATE('0', 4 - DATALENGTH(CAST(Year( " + this.DateField + ") as VARCHAR)) ) + CAST(Year(" + this.DateField + ") as VARCHAR) ";
                            str = string.Concat(new string[] { str, " +  REPLICATE('0', 2 - DATALENGTH(CAST(Month( ", this.DateField, ") as VARCHAR)) ) + CAST(Month(", this.DateField, ") as VARCHAR) " });
                            str = string.Concat(new string[] { str, " + REPLICATE('0', 2 - DATALENGTH(CAST(Day( ", this.DateField, ") as VARCHAR)) ) + CAST(Day(", this.DateField, ") as VARCHAR))   " });
                            break;
                        }
                    case DateFrequentlyType.Weekly:
                        {
                            // Appends Month and Year of the original date. Rows from one week that
                            // fall in two different months therefore form separate groups.
                            str = string.Concat(new string[] { " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw,  ", this.DateField, ")) % 7 , ", this.DateField, "))    ,Month(", this.DateField, "),Year(", this.DateField, ")" });
                            break;
                        }
                    case DateFrequentlyType.Biweekly:
                    case DateFrequentlyType.Bimonthly:
                        {
                            str = null;
                            break;
                        }
                    case DateFrequentlyType.Monthly:
                        {
                            str = string.Concat(new string[] { " (  REPLICATE('0', 4 - DATALENGTH(CAST(Year( ", this.DateField, ") as VARCHAR)) ) + CAST(Year(", this.DateField, ") as VARCHAR)  +  REPLICATE('0', 2 - DATALENGTH(CAST(Month( ", this.DateField, ") as VARCHAR)) ) + CAST(Month(", this.DateField, ") as VARCHAR)  +  '01')  " });
                            break;
                        }
                    case DateFrequentlyType.Yearly:
                        {
                            str = "  Year(" + this.DateField + ") ";
                            break;
                        }
                    default:
                        {
                            str = string.Concat(new string[] { " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw, ", this.DateField, ")) % 7 , ", this.DateField, "))  ,Month(", this.DateField, "),Year(", this.DateField, ") " });
                            break;
                        }
                }
            }
            else
            {
                str = "  " + this.DateField + " ";
            }
            return str;
        }

        // Returns the text between "<name>" and "</name>" in ExtendedProperites, keeping its
        // original case. Tag names match in any case. Returns null if either tag is missing. If
        // the first closing tag comes before the opening tag, Substring throws
        // ArgumentOutOfRangeException.
        public virtual string GetPropertyValue(string PropName)
        {
            int startIndex = this.ExtendedProperites.ToLower().IndexOf("<" + PropName.ToLower() + ">");
            int endIndex = this.ExtendedProperites.ToLower().IndexOf("</" + PropName.ToLower() + ">");
            if ((startIndex == -1) || (endIndex == -1))
            {
                return null;
            }
            startIndex += ("<" + PropName.ToLower() + ">").Length;
            return this.ExtendedProperites.Substring(startIndex, endIndex - startIndex);
        }

        // Clears the word cache after the base class loads fields from the reader, so PrepSQL
        // works again on the newly loaded SQL.
        internal void Fill(IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
            this._StatmentWords = null;
        }

        // Runs only while the word cache is empty. Reading StatmentWords below fills that cache,
        // so later calls do nothing until Fill or the SQL or TotalSQL setter clears it. The two
        // passes collapse runs of up to four spaces into one.
        private void PrepSQL(ref string PSQL)
        {
            if (this._StatmentWords == null)
            {
                PSQL = PSQL.Replace("\n", " ");
                PSQL = PSQL.Replace("  ", " ");
                PSQL = PSQL.Replace("  ", " ");
                // The words come from BaseSql even when PSQL is TotalSQL. Each word that equals
                // "select" in any case is replaced everywhere in PSQL with its exact spelling as
                // the search text.
                for (int i = 0; i <= (this.StatmentWords.Length - 1); i++)
                {
                    if (this.StatmentWords[i].ToLower().Trim() == "select")
                    {
                        PSQL = PSQL.Replace(this.StatmentWords[i], "select   ");
                    }
                }
            }
        }

        // Clears BaseSql first so no earlier SQL survives if the row has none. The id is an int,
        // so the where text contains only digits.
        public virtual bool Load(int reportID)
        {
            this.ReportID = reportID;
            this.BaseSql = null;
            return base.Load(" where ReportID =" + this.ReportID);
        }

        // Writes the "<propname>value</propname>" pair with lower-cased tags. If the tag already
        // exists, the old pair is cut out and the new pair is appended at the end. Example:
        // "<a>1</a><b>2</b>" with ("A","9") becomes "<b>2</b><a>9</a>".
        public void SetProperty(string propName, string Value)
        {
            int startIndex = this.ExtendedProperites.ToLower().IndexOf("<" + propName.ToLower() + ">");
            int endIndex = this.ExtendedProperites.ToLower().IndexOf("</" + propName.ToLower() + ">");
            if (startIndex == -1)
            {
                this.ExtendedProperites = this.ExtendedProperites + "<" + propName.ToLower() + ">" + Value + "</" + propName.ToLower() + ">";
            }
            else
            {
                string str = this.ExtendedProperites.Substring(0, startIndex);
                endIndex += ("</" + propName.ToLower() + ">").Length;
                str = str + this.ExtendedProperites.Substring(endIndex);
                this.ExtendedProperites = str + "<" + propName.ToLower() + ">" + Value + "</" + propName.ToLower() + ">";
            }
        }

        private void SetAtt(string Fstr)
        {
            this.SetAtt(false, Fstr);
        }

        // Parses the first Fstr tag of the chosen property string; later tags are not read. The
        // tag text up to the next '>' is split on '|', and each entry has the form
        // "index:name=value". Example: "<cln 0:T=Name|1:HD=1>" sets column 0's title to "name" and
        // hides column 1.
        private void SetAtt(bool IsTotals, string Fstr)
        {
            int startIndex = 0;
            int searchFrom = 0;
            string s = null;
            int tagEnd = 0;
            // A null source string means nothing to parse. The dictionary or chart object stays at
            // its defaults.
            if (IsTotals && (this.TotalExtendedProperites == null))
            {
                return;
            }
            if (!IsTotals)
            {
                if (this.ExtendedProperites == null)
                {
                    return;
                }
                s = this.ExtendedProperites;
            }
            else
            {
                s = this.TotalExtendedProperites;
            }
            startIndex = s.IndexOf(Fstr, searchFrom);
            if (startIndex > -1)
            {
                tagEnd = s.IndexOf(">", startIndex);
                if (tagEnd > -1)
                {
                    string tagBody = s.Substring(startIndex + Fstr.Length, tagEnd - (startIndex + Fstr.Length)).Trim();
                    char[] separator = new char[] { '|' };
                    string[] entries = tagBody.Split(separator, StringSplitOptions.RemoveEmptyEntries);
                    for (int i = 0; i <= (entries.Length - 1); i++)
                    {
                        s = entries[i];
                        string name = null;
                        string value = null;
                        int index = 0;
                        startIndex = s.IndexOf(":");
                        if (startIndex > -1)
                        {
                            index = AConv.ToInt(s.Substring(0, startIndex));
                            // All colons after the index are removed and all '=' characters after
                            // the name, so neither can appear in a value. An entry without ':' or
                            // '=' leaves name null, and the Trim call in AddColnProp or
                            // AddChartProp then throws.
                            s = s.Substring(startIndex).Replace(":", "");
                            startIndex = s.IndexOf("=");
                            if (startIndex > -1)
                            {
                                name = s.Substring(0, startIndex);
                                value = s.Substring(startIndex).Replace("=", "");
                            }
                        }
                        // Fstr decides the target. Totals parsing only ever passes "<cln", so
                        // chart settings come only from ExtendedProperites.
                        if (Fstr.ToLower().IndexOf("<cln") > -1)
                        {
                            this.AddColnProp(IsTotals, index, name, value);
                        }
                        if (Fstr.ToLower().IndexOf("<chart") > -1)
                        {
                            this.AddChartProp(index, name, value);
                        }
                    }
                    searchFrom = startIndex;
                }
            }
        }

        private void SetChart()
        {
            this.SetAtt("<chart");
        }

        private void SetColnAtt()
        {
            this.SetAtt("<cln");
        }

        // When both dates are set, start moves to 00:00:00 and end to 23:59:59 of their days. Any
        // time within the last second of the end day falls outside the range.
        private void SetDateTime(ref DateTime StDate, ref DateTime EndDate)
        {
            if ((StDate != DateTime.MinValue) && (EndDate != DateTime.MinValue))
            {
                StDate = new DateTime(StDate.Year, StDate.Month, StDate.Day, 0, 0, 0);
                EndDate = new DateTime(EndDate.Year, EndDate.Month, EndDate.Day, 23, 59, 59);
            }
        }

        private void SetTotalsColnAtt()
        {
            this.SetAtt(true, "<cln");
        }

        // A case-insensitive substring test, so the flag word counts wherever it appears, even
        // inside a tag value.
        private bool IsExtendePropContains(string str)
        {
            str = str.ToLower();
            if (string.IsNullOrEmpty(this.ExtendedProperites))
            {
                return false;
            }
            return this.ExtendedProperites.ToLower().IndexOf(str) > -1;
        }

        public virtual bool Save()
        {
            return this.Save(null);
        }

        // Writes only when dirty. System items cannot be saved at all. An undefined GroupType
        // becomes Custom. A new report gets Type one above the current maximum, for example 13
        // when the highest is 12, or 0 when the table has no Type values.
        public virtual bool Save(DataCon dcon)
        {
            if (this.Status == ObjectStatus.SystemItem)
            {
                throw new TORVARAExecption("This report can be changed only by technical support members");
            }
            if (this.dirty)
            {
                if (this.GroupType == CustomReportGroupType.Undefined)
                {
                    this.GroupType = CustomReportGroupType.Custom;
                }
                if (this.ReportID == 0)
                {
                    int newType = 0;
                    // The maximum is read and the row is saved in separate statements.
                    object maxType = DbTools.ExecuteScaller("Select Max(Type) from Reports", null, DataCon.ConnectionString);
                    if ((maxType != null) && !AConv.IsDBNull(maxType))
                    {
                        newType = AConv.ToInt(maxType) + 1;
                    }
                    this.Type = (CustomReportType)newType;
                }
                base.Save(dcon);
                // Resets the Reports cache after every save that writes.
                CacheStorage.ResetItem(CacheItemStatusType.Reports);
            }
            return true;
        }

        // Runs SQL with no dates and no caller parameters.
        public virtual DataTable Search()
        {
            return this.Search(DateTime.MinValue, DateTime.MinValue, null);
        }

        // Takes the dates from parameters named startdate and enddate. Those parameters stay in
        // the list, so BaseSearch keeps their original values instead of the day-widened ones.
        // Parms must not be null, because foreach reads it directly.
        public virtual DataTable Search(ArrayList Parms)
        {
            DateTime startDate = new DateTime();
            DateTime endDate = new DateTime();
            foreach (IDbDataParameter parameter in Parms)
            {
                if (parameter.ParameterName.ToLower().Trim() == "startdate")
                {
                    startDate = AConv.ToDateTime(parameter.Value);
                }
                if (parameter.ParameterName.ToLower().Trim() == "enddate")
                {
                    endDate = AConv.ToDateTime(parameter.Value);
                }
            }
            return this.Search(startDate, endDate, Parms);
        }

        public virtual DataTable Search(DateTime StartDate, DateTime EndDate, ArrayList Parms)
        {
            return this.Search(StartDate, EndDate, null, null, null, Parms);
        }

        // The main search uses SQL as its template.
        public virtual DataTable Search(DateTime StartDate, DateTime EndDate, string CustomValue1, string CustomValue2, string CustomValue3, ArrayList Parms)
        {
            return this.BaseSearch(StartDate, EndDate, CustomValue1, CustomValue2, CustomValue3, Parms, this.SQL);
        }

        // Same pipeline as Search, but with TotalSQL as the template.
        public virtual DataTable SearchTotal(DateTime StartDate, DateTime EndDate, string CustomValue1, string CustomValue2, string CustomValue3, ArrayList Parms)
        {
            return this.BaseSearch(StartDate, EndDate, CustomValue1, CustomValue2, CustomValue3, Parms, this.TotalSQL);
        }

        // Loaded once by ParentID and cached. A later change to ReportID does not reload it.
        public virtual ReportCollection Childrens
        {
            get
            {
                if (this._Childrens == null)
                {
                    this._Childrens = new ReportCollection();
                    this._Childrens.Load(" ParentID=" + this.ReportID);
                }
                return this._Childrens;
            }
            protected set
            {
                this._Childrens = value;
            }
        }

        // The field is assigned before SetChart runs, so AddChartProp fills this same object.
        public ChartAttribute ChartAttributes
        {
            get
            {
                if (this._ChartAtt != null)
                {
                    return this._ChartAtt;
                }
                this._ChartAtt = new ChartAttribute();
                this.SetChart();
                return this._ChartAtt;
            }
        }

        // The dictionary is assigned before parsing, so AddColnProp adds to it instead of starting
        // another one.
        public Dictionary<int, ReportColumnAttributes> ColumnsAttributes
        {
            get
            {
                if (this._ColumnsAtt != null)
                {
                    return this._ColumnsAtt;
                }
                this._ColumnsAtt = new Dictionary<int, ReportColumnAttributes>();
                this.SetColnAtt();
                return this._ColumnsAtt;
            }
        }

        // Holds a column name. BaseSearch uses it as a parameter name when the caller supplies
        // CustomValue1; the same applies to CustomField2 and CustomField3.
        [DBField("CustomField1", SqlDbType.Int, true, false)]
        public virtual string CustomField1
        {
            get
            {
                return this._customField1;
            }
            set
            {
                this._customField1 = value;
            }
        }

        [DBField("CustomField2", SqlDbType.Int, true, false)]
        public virtual string CustomField2
        {
            get
            {
                return this._customField2;
            }
            set
            {
                this._customField2 = value;
            }
        }

        [DBField("CustomField3", SqlDbType.Int, true, false)]
        public virtual string CustomField3
        {
            get
            {
                return this._customField3;
            }
            set
            {
                this._customField3 = value;
            }
        }

        public virtual int DefaultMaxReturn
        {
            get
            {
                return this._defaultMaxReturn;
            }
            set
            {
                this._defaultMaxReturn = value;
            }
        }

        // Column expression used in date conditions and in the "--X--" and "==X==" markers. When
        // empty, no date condition or date grouping applies.
        [DBField("DateField", SqlDbType.NVarChar, true, false)]
        public virtual string DateField
        {
            get
            {
                return this._dateField;
            }
            set
            {
                this._dateField = value;
            }
        }

        // Chooses the bucket expression in GetDateSQL and GetGrpDateSQL.
        public virtual DateFrequentlyType DateGroupType
        {
            get
            {
                return this._dateGroupType;
            }
            set
            {
                this._dateGroupType = value;
            }
        }

        // True when "DisableArchive" appears anywhere in ExtendedProperites. DisableGrouping,
        // DisableInterval, DisableSorting and DisableToday work the same way with their own words.
        public virtual bool DisableArchive
        {
            get
            {
                return this.IsExtendePropContains("DisableArchive");
            }
        }

        public virtual bool DisableGrouping
        {
            get
            {
                return this.IsExtendePropContains("DisableGrouping");
            }
        }

        public virtual bool DisableInterval
        {
            get
            {
                return this.IsExtendePropContains("DisableInterval");
            }
        }

        public virtual bool DisableSorting
        {
            get
            {
                return this.IsExtendePropContains("DSSort");
            }
        }

        public virtual bool DisableToday
        {
            get
            {
                return this.IsExtendePropContains("DisableToday");
            }
        }

        [DBField("ExtendedProperites", SqlDbType.NVarChar, true, false)]
        public virtual string ExtendedProperites
        {
            get
            {
                return this._extendedProperites;
            }
            set
            {
                this._extendedProperites = value;
            }
        }

        // Must be true, together with a MaxReturn above zero, for BeforeSearch to add TOP.
        public virtual bool EnableMaxReturn
        {
            get
            {
                return this.IsExtendePropContains("EnableMR");
            }
        }

        [DBField("GroupByClause", SqlDbType.NVarChar, true, false)]
        public virtual string GroupByClause
        {
            get
            {
                // Expands "--DateField--" with the bucket expression each time it is read. The
                // stored value keeps the marker.
                string str = this._GroupByClause;
                if ((this.IsDateGrouped && !string.IsNullOrEmpty(this.DateField)) && (str != null))
                {
                    str = str.Replace("--" + this.DateField + "--", this.GetDateSQL());
                }
                return str;
            }
            set
            {
                if (value != this._GroupByClause)
                {
                    this._GroupByClause = value;
                }
            }
        }

        [DBField("GroupType", SqlDbType.Int, true, false)]
        public virtual CustomReportGroupType GroupType
        {
            get
            {
                return this._groupType;
            }
            set
            {
                this._groupType = value;
            }
        }

        public virtual bool HideColumns
        {
            get
            {
                return this.IsExtendePropContains("HideColumns");
            }
        }

        [DBField("IsChartAvaliable", SqlDbType.Bit, true, false)]
        public virtual bool IsChartAvaliable
        {
            get
            {
                return this._isChartAvaliable;
            }
            set
            {
                this._isChartAvaliable = value;
            }
        }

        [DBField("IsDateGrouped", SqlDbType.Bit, true, false)]
        public virtual bool IsDateGrouped
        {
            get
            {
                return this._isDateGrouped;
            }
            set
            {
                this._isDateGrouped = value;
            }
        }

        [DBField("IsGridAvaliable", SqlDbType.Bit, true, false)]
        public virtual bool IsGridAvaliable
        {
            get
            {
                return this._isGridAvaliable;
            }
            set
            {
                this._isGridAvaliable = value;
            }
        }

        // True when the "FilpGV" word appears in ExtendedProperites.
        public virtual bool ISGvFlipped
        {
            get
            {
                if (this.IsExtendePropContains("FilpGV"))
                {
                    return true;
                }
                return false;
            }
        }

        public virtual int MaxReturn
        {
            get
            {
                return this._maxReturn;
            }
            set
            {
                this._maxReturn = value;
            }
        }

        [DBField("OrderByClause", SqlDbType.NVarChar, true, false)]
        public virtual string OrderByClause
        {
            get
            {
                return this._orderByClause;
            }
            set
            {
                this._orderByClause = value;
            }
        }

        [DBField("ParentID", SqlDbType.Int, true, false)]
        public virtual int ParentID
        {
            get
            {
                return this._parentID;
            }
            set
            {
                this._parentID = value;
            }
        }

        [DBField("ReportID", SqlDbType.Int, false, false)]
        public virtual int ReportID
        {
            get
            {
                return this._reportID;
            }
            set
            {
                this._reportID = value;
            }
        }

        [DBField("ReportTitle", SqlDbType.NVarChar, true, false)]
        public virtual string ReportTitle
        {
            get
            {
                return this._reportTitle;
            }
            set
            {
                this._reportTitle = value;
            }
        }

        [DBField("ShowDelete", SqlDbType.Bit, true, false)]
        public virtual bool ShowDelete
        {
            get
            {
                return this._showDelete;
            }
            set
            {
                this._showDelete = value;
            }
        }

        // Case-insensitive test for "STotal". The index properties below search with the exact
        // case.
        public virtual bool ShowColumnTotal
        {
            get
            {
                if (this.IsExtendePropContains("STotal"))
                {
                    return true;
                }
                return false;
            }
        }

        // Takes the text after the first exact "STotal" and removes every "STotal" from it. The
        // rest, for example "3:5", goes to AConv.ToInt. Returns -1 when the word is absent.
        public int ShowColumnFirstIndex
        {
            get
            {
                int index = this.ExtendedProperites.IndexOf("STotal");
                string str = this.ExtendedProperites;
                if (index >= 0)
                {
                    str = str.Substring(index);
                    str = str.Replace("STotal", "");
                    return AConv.ToInt(str);
                }
                return -1;
            }
        }

        // Same search, but the text after the first ':' goes to AConv.ToInt, for example "5" from
        // "STotal3:5". Returns -1 when the word or the colon is missing.
        public int ShowColumnSecondIndex
        {
            get
            {
                int index = this.ExtendedProperites.IndexOf("STotal");
                string str = this.ExtendedProperites;
                if (index < 0)
                {
                    return -1;
                }
                str = str.Substring(index);
                str = str.Replace("STotal", "");
                index = str.IndexOf(":");
                if (index >= 0)
                {
                    str = str.Substring(index + 1);
                    return AConv.ToInt(str);
                }
                return -1;
            }
        }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual ObjectStatus Status
        {
            get
            {
                return this._status;
            }
            set
            {
                this._status = value;
            }
        }

        // Stored column for the main query. Setting it directly neither marks the object dirty nor
        // clears the word cache; the SQL setter does both.
        [DBField("SQL", SqlDbType.Int, true, false)]
        public virtual string BaseSql
        {
            get
            {
                return this._baseSql;
            }
            set
            {
                this._baseSql = value;
            }
        }

        // Change-tracking wrapper over BaseSql. Only a different value marks the object dirty and
        // clears the word cache.
        [Browsable(false)]
        public virtual string SQL
        {
            get
            {
                return this.BaseSql;
            }
            set
            {
                if (value != this.BaseSql)
                {
                    this.BaseSql = value;
                    this.dirty = true;
                    this._StatmentWords = null;
                }
            }
        }

        // Stored column for the totals query that SearchTotal runs.
        [DBField("TotalSQL", SqlDbType.Int, true, false)]
        public virtual string BaseTotalSql
        {
            get
            {
                return this._baseTotalSql;
            }
            set
            {
                this._baseTotalSql = value;
            }
        }

        // Change-tracking wrapper over BaseTotalSql. It also clears the word cache, which is built
        // from BaseSql.
        [Browsable(false)]
        public virtual string TotalSQL
        {
            get
            {
                return this.BaseTotalSql;
            }
            set
            {
                if (value != this.BaseTotalSql)
                {
                    this.BaseTotalSql = value;
                    this.dirty = true;
                    this._StatmentWords = null;
                }
            }
        }

        [DBField("TotalExtendedProperites", SqlDbType.Int, true, false)]
        public virtual string TotalExtendedProperites
        {
            get
            {
                return this._totalExtendedProperites;
            }
            set
            {
                this._totalExtendedProperites = value;
            }
        }

        // Filled from TotalExtendedProperites on first access, and empty if that string is null.
        public Dictionary<int, ReportColumnAttributes> TotalColumnsAtt
        {
            get
            {
                if (this._TotalColumnsAtt == null)
                {
                    this._TotalColumnsAtt = new Dictionary<int, ReportColumnAttributes>();
                    this.SetTotalsColnAtt();
                }
                return this._TotalColumnsAtt;
            }
        }

        [DBField("Type", SqlDbType.Int, true, false)]
        public virtual CustomReportType Type
        {
            get
            {
                return this._type;
            }
            set
            {
                this._type = value;
            }
        }

        // BaseSql split on single spaces with empty entries dropped. PrepSQL uses it to find
        // "select" words.
        private string[] StatmentWords
        {
            get
            {
                if (this._StatmentWords == null)
                {
                    char[] separator = new char[] { Convert.ToChar(" ") };
                    this._StatmentWords = this.BaseSql.Split(separator, StringSplitOptions.RemoveEmptyEntries);
                }
                return this._StatmentWords;
            }
        }

        // Chart settings parsed from the "<chart" tag. The internal constants are mixed-case
        // spellings of the codes that AddChartProp matches after upper-casing. By default the
        // legend is visible and both axis titles are empty.
        [Serializable]
        public class ChartAttribute
        {
            internal const string BarBaseWRD = "BBase";
            internal const string BarTypeWRD = "BT";
            public ChartAddType AddType;
            public int BarBase;
            public int BarType;
            internal const string CHTAddType = "AddType";
            internal const string CHTAXType = "AX";
            public int ChartAxType;
            public int ChartTVIndex;
            public int ChartType;
            public int ChartXVIndex;
            public int ChartYVIndex;
            internal const string CHTLegVis = "LegVis";
            internal const string CHTTV = "TV";
            internal const string CHTType = "TY";
            internal const string CHTXTitle = "XTit";
            internal const string CHTXV = "XV";
            internal const string CHTYTitle = "YTit";
            internal const string CHTYV = "YV";
            public bool LegendVisiblity = true;
            public string Title;
            public string XTitle = "";
            public string YTitle = "";

            public ChartAttribute()
            {
            }

            public ChartAttribute(string Title, int ChartXV, int ChartYV)
            {
                this.Title = Title;
                this.ChartXVIndex = ChartXV;
                this.ChartYVIndex = ChartYV;
            }
        }

        // Display settings for one grid column. AddColnProp stores an int in AutoSizeMode, and new
        // entries start with 0x10 from the constructor.
        public class ReportColumnAttributes
        {
            public ContentAlignment Align;
            public object AutoSizeMode;
            public string Format;
            public bool IsBold;
            public bool IsFrozen;
            public bool IsHidden;
            public bool IsWraped;
            public string Title;

            public ReportColumnAttributes(string Title, object SMode, ContentAlignment align)
            {
                this.Title = Title;
                this.AutoSizeMode = SMode;
                this.Align = align;
            }
        }
    }
}
