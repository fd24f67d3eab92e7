/*
 * Keeps reports in a sorted binding list and serves lookups from a process-wide index built from
 * the cached report collection. The index is keyed by the text "GroupType,Type" and is built
 * lazily under a lock on the class type. The static constructor subscribes to cache resets so that
 * clearing the Reports cache item also drops the index. Static query methods filter the index
 * values and return Clone() results, while instance methods group or filter whatever this list
 * holds.
 */
namespace Dramelio.Reports
{
  using System;
  using System.Collections.Generic;
  using Dramelio.Common;
  using Dramelio.Common.Caching;
  using Dramelio.Data;
  using Dramelio.Data.Common;
  using Dramelio.Data.Extensions;
  using Dramelio.Data.Tools;
  using System.Data;
  using System.Xml.Serialization;

    [Serializable()]
    [XmlRoot("ReportCollection")]
    public class ReportCollection : GBindingSortedList<Report>
  {
    /// <summary>
    /// Index keyed by "GroupType,Type"; null until first read and set back to null by ResetCache.
    /// </summary>
    private static Dictionary<string, Report> _CachedReports;

    static ReportCollection()
    {
      // Runs once per process, so the reset handler is attached before any index is built.
      CacheStorage.CacheItemReset += ResetCache;
    }

    public ReportCollection() {}

    public static Dictionary<string, Report> CachedReports
    {
      get
      {
        lock (typeof (ReportCollection))
        {
          // Builds the index only when absent; for example group 2 and type 5 give key "2,5".
          if (_CachedReports == null)
          {
            _CachedReports = new Dictionary<string, Report>();
            string key;
            foreach (Report Rpt in CachedReportsCollection)
            {
              key = AConv.ToInt(Rpt.GroupType) + "," + AConv.ToInt(Rpt.Type);
              // When two reports share a key, only the first one enumerated is indexed, and later
              // ones are not reachable through the index.
              if (!_CachedReports.ContainsKey(key))
              {
                _CachedReports.Add(key, Rpt);
              }
            }
          }

          return _CachedReports;
        }
      }
    }

    public static ReportCollection CachedReportsCollection
    {
      get
      {
        // Read from CacheStorage on every access; this class keeps no reference to the collection
        // itself.
        ReportCollection Reports = CacheStorage.GetItem<ReportCollection>(CacheItemStatusType.Reports);
        return Reports;
      }
    }

    public void Load()
    {
      Load("");
    }

    public void Load(string Condition)
    {
      // Clears first, so reloading replaces the contents rather than appending.
      this.Clear();
      string qryStr = "Select * from Reports ";
      if (!string.IsNullOrEmpty(Condition))
      {
        // A condition like "Status=1" becomes " where Status=1", while one already containing
        // "where" in any case is appended unchanged.
        if (Condition.ToLower().IndexOf("where") == -1) Condition = " where " + Condition;
        qryStr += Condition;
      }
      qryStr += " Order By SortOrder";
      using (IDataReader reader = DbTools.ExecuteReader(qryStr, DataCon.ConnectionString))
      {
        while (reader.Read())
        {
          Report r = new Report();

          r.Fill(reader, false);
          this.Add(r);
        }
      }
    }

    public static ReportCollection GetReports(ObjectStatus Status)
    {
      ReportCollection ReportsCol = new ReportCollection();
      foreach (Report r in CachedReports.Values)
      {
        // Unspesified acts as a wildcard that matches every status.
        if (r.Status == Status | Status == ObjectStatus.Unspesified)
        {
          ReportsCol.Add((Report)r.Clone());
        }
      }

      return ReportsCol;
    }

    public static ReportCollection GetReports(CustomReportType type, CustomReportGroupType groupType, ObjectStatus Status)
    {
      ReportCollection ReportsCol = new ReportCollection();
      foreach (Report r in CachedReports.Values)
      {
        // With a specific status, all three of status, type and group must match; with
        // Unspesified, only type and group are compared.
        if (Status != ObjectStatus.Unspesified)
        {
          if (r.Status == Status & r.Type == type && r.GroupType == groupType)
          {
            ReportsCol.Add((Report)r.Clone());
          }
        }
        else if (r.Type == type && r.GroupType == groupType)
        {
          ReportsCol.Add((Report)r.Clone());
        }
      }

      return ReportsCol;
    }

    /// <summary>
    /// First pass keeps top-level reports (ParentID 0) that allow a grid, and second pass applies
    /// the status filter, defaulting to Active.
    /// </summary>
    public static ReportCollection GetGridReports(ObjectStatus Status = ObjectStatus.Active)
    {
      ReportCollection ReportsCol = new ReportCollection();
      ReportCollection col = new ReportCollection();
      foreach (Report r in CachedReports.Values)
      {
        if (r.ParentID == 0 && r.IsGridAvaliable)
        {
          col.Add((Report)r.Clone());
        }
      }

      foreach (Report r in col)
      {
        if (r.ParentID == 0 && (r.Status == Status | Status == ObjectStatus.Unspesified))
        {
          ReportsCol.Add((Report)r.Clone());
        }
      }

      return ReportsCol;
    }

    /// <summary>
    /// Same two-pass shape, but the second pass also requires a matching type and group.
    /// </summary>
    public static ReportCollection GetGridReports(CustomReportType type, CustomReportGroupType groupType, ObjectStatus Status)
    {
      ReportCollection ReportsCol = new ReportCollection();
      foreach (Report r in CachedReports.Values)
      {
        if (r.ParentID == 0 && r.IsGridAvaliable)
        {
          ReportsCol.Add((Report)r.Clone());
        }
      }

      ReportCollection Temp = new ReportCollection();
      foreach (Report r in ReportsCol)
      {
        if (Status != ObjectStatus.Unspesified)
        {
          if (r.ParentID == 0 && r.Status == Status & r.Type == type && r.GroupType == groupType)
          {
            Temp.Add((Report)r.Clone());
          }
        }
        else if (r.ParentID == 0 && r.Type == type && r.GroupType == groupType)
        {
          Temp.Add((Report)r.Clone());
        }
      }

      return Temp;
    }

    public static ReportCollection GetChartReports(ObjectStatus Status = ObjectStatus.Active)
    {
      ReportCollection ReportsCol = new ReportCollection();
      ReportCollection col = new ReportCollection();
      foreach (Report r in CachedReports.Values)
      {
        if (r.ParentID == 0 && r.IsChartAvaliable)
        {
          col.Add((Report)r.Clone());
        }
      }

      foreach (Report r in col)
      {
        if (r.ParentID == 0 && (r.Status == Status | Status == ObjectStatus.Unspesified))
        {
          ReportsCol.Add((Report)r.Clone());
        }
      }

      return ReportsCol;
    }

    public static ReportCollection GetChartReports(CustomReportType type, CustomReportGroupType groupType, ObjectStatus Status)
    {
      ReportCollection ReportsCol = new ReportCollection();
      // Unlike the grid variant, ParentID is not checked here, so child reports that allow a chart
      // are included.
      foreach (Report r in CachedReports.Values)
      {
        if (r.IsChartAvaliable)
        {
          ReportsCol.Add((Report)r.Clone());
        }
      }

      ReportCollection Temp = new ReportCollection();
      foreach (Report r in ReportsCol)
      {
        if (Status != ObjectStatus.Unspesified)
        {
          if (r.Status == Status & r.Type == type && r.GroupType == groupType)
          {
            Temp.Add((Report)r.Clone());
          }
        }
        else if (r.Type == type && r.GroupType == groupType)
        {
          Temp.Add((Report)r.Clone());
        }
      }

      return Temp;
    }

    public static Report GetReport(int type, CustomReportGroupType groupType)
    {
      // Uses the same "GroupType,Type" key format as the index builder so hits line up.
      string key = groupType.ToInt() + "," + type.ToInt();
      if (CachedReports.ContainsKey(key))
      {
        // A hit returns the indexed instance itself, not a clone.
        return CachedReports[key];
      }
      else
      {
        ReportCollection col = new ReportCollection();
        // On a miss the database is queried directly, and only the first returned row is used.
        col.Load(" type=" + type + " and GroupType=" + (int)groupType);
        for (int i = 0; i <= col.Count - 1; i++)
        {
          string key2 = col[i].GroupType.ToInt() + "," + col[i].Type.ToInt();
          // Adds to a copy of the index under the lock and then swaps it in, so readers never see a partial update.
          lock (typeof (ReportCollection))
          {
            Dictionary<string, Report> cache = new Dictionary<string, Report>(CachedReports);
            if (!cache.ContainsKey(key2))
            {
              cache.Add(key2, col[i]);
              _CachedReports = cache;
            }
          }
          // Returns inside the first iteration, so any further rows are ignored.
          return col[i];
        }

        // Reached only when the query returns no rows.
        return null;
      }
    }

    public static Report GetReport(int ReportID)
    {
      // Linear scan over indexed reports, so a report dropped from the index as a duplicate key is
      // not found by ID.
      foreach (Report r in CachedReports.Values)
      {
        if (r.ReportID == ReportID)
        {
          return (Report)r.Clone();
        }
      }

      return null;
    }

    public static Report GetReport(CustomReportType type, CustomReportGroupType groupType)
    {
      Report rpt = GetReport(AConv.ToInt(type), groupType);
      return rpt;
    }

    /// <summary>
    /// Returns distinct group types of this list in order of first appearance; for example groups
    /// A, B, A give [A, B].
    /// </summary>
    public CustomReportGroupType[] GetReportGroups()
    {
      System.Collections.ArrayList arr = new System.Collections.ArrayList();
      bool found = false;
      foreach (Report rpt in this)
      {
        found = false;
        for (int i = 0; i <= arr.Count - 1; i++)
        {
          if (AConv.ToInt(arr[i]) == (int)rpt.GroupType)
          {
            found = true;
            break;
          }
        }

        if (!found)
        {
          arr.Add(rpt.GroupType);
        }
      }

      return (CustomReportGroupType[])arr.ToArray(typeof(CustomReportGroupType));
    }

    /// <summary>
    /// Filters this instance's list, not the static index, and returns clones.
    /// </summary>
    public Report[] GetReportByGroup(CustomReportGroupType gp)
    {
      System.Collections.ArrayList arr = new System.Collections.ArrayList();
      foreach (Report rpt in this)
      {
        if (rpt.GroupType == gp)
        {
          arr.Add(rpt.Clone());
        }
      }

      return (Report[])arr.ToArray(typeof(Report));
    }

    private static void ResetCache(CacheItemStatusType type)
    {
      // Ignores resets of other cache items; the next CachedReports read rebuilds the index.
      if (type != CacheItemStatusType.Reports) return;
      _CachedReports = null;
    }
  }
}
