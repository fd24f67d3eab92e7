/*
 * Records which unit measures a line item allows, with each row pairing a LineItemID and a
 * UnitMeasureID in the LineItemUnitMeasures table. Names for both ids are fetched once, on first
 * read, by scalar queries. Save runs Validate before handing off to the base Save and reports
 * success only when the base returns exactly 1. The list loads every row for one line item. Its
 * Save marks the entries in DeletedList and passes them to each entry's Save, then saves the
 * remaining entries, all through one DataCon.
 */
using System;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using System.Xml.Serialization;


namespace Dramelio.Catalog
{
[Serializable]
[DBTable("LineItemUnitMeasures", new string[] { "LineItemUnitMeasureID" }, "LineItemUnitMeasureID", "FillPricekey")]
[XmlRoot("LineItemUnitMeasures")]
public class LineItemUnitMeasure : TORVARABase
{
    private int _LineItemUnitMeasureID;
    private int _LineItemID;
    // Null until first read; the name properties fill these and keep them from then on.
    private string _LineItemName = null;
   private string _UnitMeasureName = null;
    private int _UnitMeasureID;


    public LineItemUnitMeasure()
    {}


  [DBField("LineItemUnitMeasureID", SqlDbType.Int, false, false)]
  public virtual int LineItemUnitMeasureID
  {
      get { return  _LineItemUnitMeasureID;  }
      set { _LineItemUnitMeasureID = value; }
  }
  [DBField("LineItemID", SqlDbType.Int, false, false)]
  public virtual int LineItemID
  {
      get { return  _LineItemID;  }
      set { _LineItemID = value; }
   }


  public string LineItemName
  {
      get
      {
          // Looks up the name only while nothing is cached and the id is positive; otherwise it
          // returns the cached value or null.
          if (_LineItemName == null && LineItemID > 0)
              _LineItemName = Convert.ToString( DbTools.ExecuteScaller("select Name From lineItems Where ID=" + LineItemID, null, DataCon.ConnectionString));
          return _LineItemName;
      }
  }
  public string UnitMeasureName
  {
      get
      {
          if (_UnitMeasureName == null && UnitMeasureID > 0)
              _UnitMeasureName = Convert.ToString(DbTools.ExecuteScaller("select Name From UnitsMeasure Where MeasureID=" + UnitMeasureID, null, DataCon.ConnectionString));
          return _UnitMeasureName;
      }
   }

   [DBField("UnitMeasureID", SqlDbType.Int, false, false)]
  public virtual int UnitMeasureID
  {
      get { return  _UnitMeasureID;  }
      set { _UnitMeasureID = value; }
   }

  public virtual bool Load(int LineItemUnitMeasureID)
  {
      // For id 9 this passes the clause "LineItemUnitMeasureID=9" to the base string overload.
      return Load("LineItemUnitMeasureID="+  LineItemUnitMeasureID);
  }





  // Convenience overload that passes a null DataCon to the overload below.
  public virtual bool Save()
  {
      return Save(null);
  }

    
  public virtual  bool Save (DataCon dcon)
        {
            // Validate throws before any write, so a row missing either id never reaches
            // base.Save.
            Validate();
            return 1 == base.Save(dcon);
        }


  // The list calls this with CloseReader false to keep its reader open between rows.
  protected internal void Fill(IDataReader reader, bool CloseReader)
  {
      base.Fill(reader, CloseReader);

  }



    // This check is called directly, from Save and from the list's Add, instead of through the
    // ValidateObject event.
    internal void Validate()
    {
            if (UnitMeasureID == 0)
                throw new Exception("UnitMeasure Cannot Be Null");
            if (LineItemID == 0)
                throw new Exception("ItemID cannot Be Null");
    }



}

public class LineItemUnitMeasures : Dramelio.Common.GList<LineItemUnitMeasure>
{
   LineItem Parent;
   int LoadedItemID = 0;

   public LineItemUnitMeasures(int LineItemID)
    {
       Load(LineItemID);
    }


     public LineItemUnitMeasures (LineItem Parent)
    {
        Load(Parent.ID);
    }

     public void Load(int LineItemID)
     {

         // Selects every row whose LineItemID equals the id and appends one filled object for
         // each; entries already in the list are kept.
         IDataReader reader = DbTools.ExecuteReader("Select * from LineItemUnitMeasures  where LineItemID=" + LineItemID, null, DataCon.ConnectionString);
         try
         {
             while (reader.Read())
             {
                 LineItemUnitMeasure itmm = new LineItemUnitMeasure();
                 itmm.Fill(reader, false);
                 Add(itmm);
             }
         }
         finally
         {
             // Disposes the reader even when Fill throws partway through.
             if (reader != null)
                 reader.Dispose();

         }
         LoadedItemID = LineItemID;
         DeletedList.Clear();

     }



    internal void Save(DataCon dcn)
    {
        // Each deleted entry still goes through Save, which validates first, so an entry with a 0
        // id throws here before anything is removed.
        foreach (LineItemUnitMeasure item in DeletedList)
           {
                item.MarkAsDeleted();
                item.Save(dcn);
           }


         foreach (LineItemUnitMeasure item in this)
         {
             item.Save(dcn);
         }

    }

    /// <summary>
    /// Validates before appending, so Add(12, 1, 0) throws "UnitMeasure Cannot Be Null" and adds
    /// nothing; a new entry stays unsaved until Save.
    /// </summary>
    public void Add(int itemID, decimal Qty, int UnitMeasreID)
    {
        LineItemUnitMeasure stItem = new LineItemUnitMeasure();
        stItem.LineItemID = itemID;    
        stItem.UnitMeasureID = UnitMeasreID;
        stItem.Validate();
        Add(stItem);
    }
}
}
