/*
 * Models one receipt row that links a child line item, a quantity and a unit measure to a parent
 * line item, plus a list that loads, edits and saves all such rows for one parent. Row data moves
 * between the database and objects through the base class's Fill, Save and Delete, using the
 * DBField attributes to match columns. Display names are fetched by separate scalar queries the
 * first time they are read. The list keeps removed rows in DeletedList and, when saved, deletes
 * those rows first and then saves the ones still in it, all through one DataCon.
 */
using System;
using System.Linq;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Xml.Serialization;
using Dramelio.Data.Attributes;


namespace Dramelio.Catalog
{
[Serializable]
[XmlRoot("LineItemsReciept")]
[DBTable("LineItemsReciept", new string[] { "LineItemRecieptID" }, "LineItemRecieptID", "FillPricekey")]
public class LineItemReciept : TORVARABase
{
    private int _LineItemRecieptID;
    private int _ParentLineItemID;
    private int _LineItemID;
    private decimal _Qty;
    private int _UnitMeasureID;

    // Null means the name has not been looked up yet; once set, it stays, even if LineItemID or
    // UnitMeasureID changes later.
    private string _LineItemName = null;
    private string _UnitMeasureName = null;

	public LineItemReciept()
	{
        // Hooks the id check below to the ValidateObject event, so it runs whenever the base class
        // raises that event.
        ValidateObject += LineItemRecieptValidateObject;
	}



    public virtual string LineItemName
    {
        get
        {
           // Queries only while nothing is cached and the id is positive; with LineItemID 0 the
           // property returns null.
           if (_LineItemName == null && LineItemID > 0)
               _LineItemName = (String)DbTools.ExecuteScaller("select Name From lineItems Where ID=" + LineItemID, null, DataCon.ConnectionString);
           return _LineItemName;
        }
    }
    public virtual string UnitMeasureName
    {
        get
        {
            if (_UnitMeasureName == null && UnitMeasureID > 0)
                _UnitMeasureName = (String)DbTools.ExecuteScaller("select Name From UnitsMeasure Where MeasureID=" + UnitMeasureID, null, DataCon.ConnectionString);
            return _UnitMeasureName;
        }
     }

  
  // Both ids default to 0 on a new object, so a row must have a unit measure and a line item set
  // before it passes validation.
  private void LineItemRecieptValidateObject() //check if there is a line item assigned
  {

      if (UnitMeasureID == 0)
                  throw new Exception("UnitMeasure Cannot Be Null");
      if (LineItemID == 0)
          throw new Exception("ItemID cannot Be Null");

  }


  // For id 5 this passes the clause "LineItemRecieptID=5" to the string overload of Load.
  public virtual bool Load(int LineItemRecieptID)
  {
      return Load("LineItemRecieptID="+  LineItemRecieptID);
  }

  [DBField("LineItemRecieptID", SqlDbType.Int, false, false)]
  public virtual int LineItemRecieptID
  {
      get { return  _LineItemRecieptID;  }
      set { _LineItemRecieptID = value; }
  }
  [DBField("ParentLineItemID", SqlDbType.Int, false, false)]
  public virtual int ParentLineItemID
   {
      get { return  _ParentLineItemID;  }
      set { _ParentLineItemID = value; }
   }
    [DBField("LineItemID", SqlDbType.Int, false, false)]
  public virtual int LineItemID
  {
      get { return  _LineItemID;  }
      set { _LineItemID = value; }
   }
    [DBField("Qty", SqlDbType.Decimal, false, false)]
  public virtual decimal Qty
   {
      get { return  _Qty;  }
      set { _Qty = value; }
  }
    [DBField("UnitMeasureID", SqlDbType.Int, false, false)]
  public virtual int UnitMeasureID
  {
      get { return  _UnitMeasureID;  }
      set { _UnitMeasureID = value; }
  }

    // The collection passes false for CloseReader so the shared reader stays open for the next
    // row.
    protected internal virtual void Fill(IDataReader reader, bool CloseReader)
    {
        base.Fill(reader, CloseReader);

    }
}

public class LineItemRecieptCollection : Dramelio.Common.GList<LineItemReciept>
{
   LineItem Parent;
   /// <summary>
   /// Parent id from the most recent Load, which Add uses when Parent is null.
   /// </summary>
   int LoadedItemID = 0;

   public LineItemRecieptCollection(int LineItemID)
    {
       Load(LineItemID);
    }


     public LineItemRecieptCollection (LineItem Parent)
    {
        Load(Parent.ID);
    }

     /// <summary>
     /// Adds one filled object per LineItemsReciept row whose ParentLineItemID equals the id; this
     /// method does not clear entries already in the list.
     /// </summary>
     public void Load(int LineItemID)
     {

         IDataReader reader = DbTools.ExecuteReader("Select * from LineItemsReciept  where ParentLineItemID=" + LineItemID, null, DataCon.ConnectionString);
         try
         {
             while (reader.Read())
             {
                 LineItemReciept itmm = new LineItemReciept();
                 itmm.Fill(reader, false);
                 Add(itmm);
             }
         }
         finally
         {
             // Runs even if Fill throws, so the reader is always disposed.
             if (reader != null)
                 reader.Dispose();

         }
         // Set only after the read finishes; clearing DeletedList means a fresh load starts with
         // no pending deletions.
         LoadedItemID = LineItemID;
         DeletedList.Clear();

     }



    /// <summary>
    /// Removals go first, then every remaining item is saved, and all of it goes through the
    /// caller's dcn.
    /// </summary>
    internal void Save(DataCon dcn)
    {
        foreach (LineItemReciept item in DeletedList)
           {
                item.MarkAsDeleted();
                // For an item with key 7 the clause is " LineItemRecieptID=7".
                item.Delete(dcn, " LineItemRecieptID=" + item.LineItemRecieptID);
            }


         foreach (LineItemReciept item in this)
         {
             item.Save(dcn);
         }

    }

    /// <summary>
    /// Builds and appends an unsaved row; after Load(4) with no Parent, Add(12, 2.5m, 3) yields a
    /// row with ParentLineItemID 4, LineItemID 12, Qty 2.5 and UnitMeasureID 3.
    /// </summary>
    public void Add(int itemID, decimal Qty, int UnitMeasreID)
    {
        LineItemReciept stItem = new LineItemReciept();
        stItem.LineItemID = itemID;
        if (Parent == null)
            stItem.ParentLineItemID = LoadedItemID;
        else
            stItem.ParentLineItemID = Parent.ID;

        stItem.Qty = Qty;
        stItem.UnitMeasureID = UnitMeasreID;
        Add(stItem);
    }



}
}
