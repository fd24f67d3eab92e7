/*
 * Holds the reports linked to one report view through the ReportViewChildrens table. The
 * constructor loads existing links when the view has a positive ID, resolving each ReportID
 * through the cached report lookup. Save removes duplicate ReportIDs, then replaces every link row
 * for the view inside one transaction.
 */
namespace Dramelio.Reports
{
  using System;
  using System.Collections.Generic;
  using Dramelio.Common;
  using Dramelio.Data;
  using Dramelio.Data.Common;
  using Dramelio.Data.Tools;

  public class ReportViewChildrenCollection : ReportCollection
  {
    private ReportView ParentView;

    public virtual void Save()
    {
      Save(null);
    }

    public virtual void Save(DataCon dcn)
    {
      try
      {
        bool removed;
        // Restarts the scan after each removal because the list changed; IDs 4, 7, 4 drop the
        // second 4 on one pass and the next pass finds nothing.
        do
        {
          removed = false;
          foreach (Report r1 in this)
          {
            foreach (Report r in this)
            {
              if (!object.ReferenceEquals(r, r1) && r.ReportID == r1.ReportID)
              {
                this.Remove(r);
                removed = true;
                break;
              }
            }

            // Stops the outer enumeration right after a removal so it never continues over the
            // modified list.
            if (removed) break;
          }
        } while (removed);

        BeginDbTxn(ref dcn);
        // Deletes all existing links before inserting, so the table ends up mirroring this list
        // exactly.
        dcn.CommandText = "delete from ReportViewChildrens where ReportViewID =" + ParentView.ReportViewID;
        dcn.ExecuteNonQuery();

        foreach (Report r in this)
        {
          dcn.CommandText = "Insert Into ReportViewChildrens (ReportViewID,ReportID) Values(" + ParentView.ReportViewID + "," + r.ReportID + ") ";
          dcn.ExecuteNonQuery();
        }

        CommitDbTxn();
      }
      catch (Exception e)
      {
        // Rolls back and rethrows; the finally block ends the transaction on both paths.
        RollBackDbTxn(e);
        throw;
      }
      finally
      {
        EndDbTxn();
      }
    }

    public ReportViewChildrenCollection(ReportView parent)
    {
      ParentView = parent;
      // A new view with no positive ID starts empty without querying.
      if (parent.ReportViewID > 0) Load(parent.ReportViewID);
    }

    public virtual void Load(int ParentID)
    {
      this.Clear();
      string qryStr = "select ReportID from ReportViewChildrens where ReportViewID=" + ParentID;
      using (var dr = DbTools.ExecuteReader(qryStr, Common.Services.ConnectionString))
      {
        Report r;
        while (dr.Read())
        {
          // IDs that no longer resolve to a report return null and are skipped.
          r = ReportCollection.GetReport(dr.GetInt32(0));
          if (r != null)
          {
            Add(r);
          }
        }
      }
    }


    }
}
