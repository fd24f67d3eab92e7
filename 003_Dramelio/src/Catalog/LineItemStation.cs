/*
 * Maps a line item's station assignment to the LineItemsStations table and writes it with direct
 * SQL statements instead of the attribute-driven save. Save inserts a new row when ItemStationID
 * is 0 and otherwise updates the row with that StationItemID key. Delete removes the row by the
 * same key. The setters mark the object dirty only when a value actually changes.
 */
using System;
using System.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using System.Xml.Serialization;
using Dramelio.Data;

namespace Dramelio.Catalog
{
    [Serializable]
    [DBTable("LineItemsStations", new String[] { "StationItemID" }, "")]
    [XmlRoot("LineItemsStations")]
   public class LineItemStation : LineItem
    {
       int _ItemStationID=0;
        [DBField("StationItemID", SqlDbType.Int, false, false)]
       public virtual int ItemStationID
        {
            get { return _ItemStationID; }
            set
            {
                // Assigning the current value again leaves dirty untouched.
                if (_ItemStationID != value)
                    dirty = true;
                
                _ItemStationID = value;
            }
        }

        int _LineItemID;
        [DBField("LineItemID", SqlDbType.Int, false, false)]
        public virtual int LineItemID
        {
            get { return _LineItemID; }
            set {
                if (_LineItemID != value)
                    dirty = true;

                _LineItemID = value;
            }
        }
        int _StationID;
        [DBField("StationID", SqlDbType.Int, false, false)]
        public virtual int StationID
        {
            get { return _StationID; }
            set {
                if (_StationID != value)
                    dirty = true;

                _StationID = value;
            }
        }

        public virtual void Delete()
        {
            // Removes only the database row; ItemStationID and the other fields keep their values
            // in memory.
            DbTools.ExecuteNonQuery("Delete from LineItemsStations where StationItemID=" + ItemStationID, DataCon.ConnectionString);
        }

        public virtual void Save()
        {
            // Zero marks a row that has not been stored yet, so an insert is issued; any other
            // value updates the row with that key.
            if (ItemStationID == 0)
            {
                DbTools.ExecuteNonQuery("Insert Into LineItemsStations (StationID,LineiTemID) Values (" + StationID + "," + ID + ")", DataCon.ConnectionString);
            }
            else
            {
                // The LineiTemID column is written from the inherited ID, the same value the
                // insert uses.
                DbTools.ExecuteNonQuery("Update LineItemsStations Set StationID = "+StationID + " ,LineiTemID="+
                    ID +" where StationItemID=" + ItemStationID,DataCon.ConnectionString);
            }
        }
    }
}
