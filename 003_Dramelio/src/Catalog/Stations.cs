/*
 * Loads station records from the database into a bindable list and passes item lists on to every
 * loaded station. The static factories each create a fresh list and call one of the Load
 * overloads. The general Load builds its query from a base statement plus an optional Where and
 * Order By. Another overload selects stations by a set of line item IDs, using one parameter per
 * ID. SendToStations hands each station the same ExtraPrintFields dictionary, so entries placed
 * there reach all of them.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common;
using System.Xml.Serialization;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Order.OrderItems;

namespace Dramelio.Catalog
{
    [Serializable]
    [XmlRoot("StationsCollection")]
    public class Stations : GBindingList<Station>
    {

        private Dictionary<string, object> _ExtraPrintFields = new Dictionary<string, object>();


        public Stations() : base() { }

        public Dictionary<string, object> ExtraPrintFields
        {
            get
            {
                return _ExtraPrintFields;
            }
        }

        public static Stations GetItemsStations(string[] ItemIDList)
        {
            // Returns null, not an empty collection, when no IDs are given, so callers must check
            // for null.
            if (ItemIDList.Length == 0) return null;
            Stations TMP = new Stations();
            TMP.Load(ItemIDList);
            return TMP;

        }
        public static Stations GetStationByType(StationType Type)
        {
            Stations TMP = new Stations();
            // The enum's numeric value is passed as a parameter.
            TMP.Load("   Type=@Type", "", new SqlParameter[] { new SqlParameter("Type", (int)Type) });
            return TMP;
        }

        public static Stations GetStationByPrinter(string PrinterPath)
        {
            Stations TMP = new Stations();
            // The path is bound as a parameter, so the condition text itself never changes.
            TMP.Load ("   PrinterPath=@PrinterPath", "", new SqlParameter[] { new SqlParameter("PrinterPath", PrinterPath) });
            return TMP;
        }

        public void Load(string[] ItemIDList)
        {
            // Clearing first means an empty ID list leaves the collection empty rather than
            // keeping stations from an earlier load.
            this.Clear();

            if (ItemIDList.Length == 0) return;

            // Builds a comma-separated placeholder list. For three IDs it gives
            // "@ItemID0,@ItemID1,@ItemID2", and each placeholder has a matching parameter.
            string strRequestNumbers = "";
            SqlParameter[] Parms = new SqlParameter[ItemIDList.Length];
            for (int i = 0; i <= ItemIDList.Length - 1; i++)
            {
                strRequestNumbers += "@ItemID" + i;
                // A null ID is sent as DBNull.Value.
                Parms[i] = new SqlParameter("ItemID" + i, (object)ItemIDList[i] ?? DBNull.Value);
                if (i < ItemIDList.Length - 1)
                    strRequestNumbers += ",";
            }

            // Filters the station-items base query to the requested line items through the
            // placeholders built above.
            string sql = Sqls.GetIt(SQPE.StationItems) + @"  where LineItemID IN ( " + strRequestNumbers + ") ";
            using (IDataReader reader = DbTools.ExecuteReader(sql, Parms, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    Station element = new Station();
                    element.Fill(reader);
                    Add(element);
                }
            }
        }

        public void Load()
        {
            // An empty condition and an empty order skip both clauses, so every row of the base
            // query is loaded.
            Load("", "", null);
        }

        /// <summary>
        /// Condition and OrderByExpr are appended verbatim as SQL fragments. Any @ names used in
        /// Condition must match entries in Parms.
        /// </summary>
        public void Load(string Condition, string OrderByExpr, SqlParameter[] Parms)
        {
            this.Clear();

            string SQLString = Sqls.GetIt(SQPE.StationsBaseSQL);

            if (!string.IsNullOrEmpty(Condition))
            {
                SQLString += " Where " + Condition;
            }

            if (!string.IsNullOrEmpty(OrderByExpr))
            {
                SQLString += " Order By " + OrderByExpr;
            }

            using (IDataReader Reader = DbTools.ExecuteReader(SQLString, Parms, DataCon.ConnectionString))
            {
                while (Reader.Read())
                {
                    Station cata = new Station();
                    cata.Fill(Reader);
                    this.Add(cata);
                }
            }
        }
        /// <summary>
        /// Each station gets the whole item list along with the shared ExtraPrintFields dictionary.
        /// </summary>
        public void SendToStations(CaseItemCollection ItemList)
        {
            for (int i = 0; i <= Count - 1; i++)
            {
                this[i].SendToStations(ItemList, _ExtraPrintFields);
            }
        }


        /// <summary>
        /// Same fan-out as the overload above, but for a plain List of items.
        /// </summary>
        public void SendToStations(List<CaseItem> ItemList)
        {
            for (int i = 0; i <= Count - 1; i++)
            {
                this[i].SendToStations(ItemList, _ExtraPrintFields);
            }
        }
    }
    
}
