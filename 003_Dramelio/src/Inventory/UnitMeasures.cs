/*
 * Loads UnitsMeasure rows into a list and supplies static helpers for the default measure and the
 * active units. Load and PopulateFromReader follow the same pattern as the other collections: they
 * optionally append a condition and build one UnitMeasure per row through its Fill. Both default
 * helpers ask the database function dbo.getdefaultunitmeasureID through Services.ConnectionString.
 * GetActiveMeaserUnits creates and saves a default unit when no active one is found.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Dramelio.Data;
using ConversionExtension = Dramelio.Data.Extensions.ConversionExtension;
using Dramelio.Data.Tools;
using System.Data.SqlClient;
using System.Data;
using Dramelio.Common;

namespace Dramelio.Inventory
{
    public class UnitMeasures : List<UnitMeasure>
    {
        public void Load(string Condition)
        {
            string strSQL = "Select measureID , Unit , BaseUnitCount ,Status , Name , DefaultMeasure   ,UnitMeasureTypeID from UnitsMeasure ";

            if (!string.IsNullOrEmpty(Condition.Trim()))
            {
                // A condition with no "where " (any case) gets one inserted. For example, "Status
                // = 0" becomes "... from UnitsMeasure  where Status = 0".
                if (Condition.ToLower().IndexOf("where ") == -1)
                    strSQL += " where ";
                strSQL += Condition;
            }
            PopulateFromReader(strSQL, null);

        }


        private void PopulateFromReader(string SQL, SqlParameter[] parms)
        {
            using (IDataReader rdr = DbTools.ExecuteReader(SQL, parms, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    UnitMeasure um = new UnitMeasure();
                    um.Fill(rdr);
                    this.Add(um);
                }
            }
        }
        public static UnitMeasure GetDefaultMeauser() 
        {
            string SQl = "Select dbo.getdefaultunitmeasureID()";
            // This connection string comes from Services, unlike the reader loads, which use
            // DataCon.
            object measureID = DbTools.ExecuteScaller(SQl, null, Services.ConnectionString);

            // A database NULL gives null. Otherwise a UnitMeasure is built from the returned ID.
            if (AConv.IsDBNull(measureID) == false)
            {
                return new UnitMeasure(AConv.ToInt(measureID));
            }
            return null;
        }
        public static int GetDefaultMeauserID()
        {
            string SQl = "Select dbo.getdefaultunitmeasureID()";
            object measureID = DbTools.ExecuteScaller(SQl, null, Services.ConnectionString);

            // NULL is replaced by 0 before conversion, so callers get 0 when no default exists.
            if (AConv.IsDBNull(measureID) == true)
                measureID = 0;
            return ConversionExtension.ToInt(measureID);
            
            
        }
        public static UnitMeasures GetActiveMeaserUnits()
        {
            UnitMeasures DefUnits = new UnitMeasures();
            // Rows with Status 0 make up the active set for this method.
            DefUnits.Load("Status = 0");
            // Check for the default unit; if none exists create one
            if (DefUnits.Count == 0)
            {
                // Add default unit
                UnitMeasure DefUnit = new UnitMeasure();
                // The unit created here is 1:1 with the base unit (Unit and BaseUnitCount both 1),
                // flagged as default and Active. Save runs before the unit is added, so the
                // returned list holds the saved object.
                DefUnit.Name = "Default Unit Measure";
                DefUnit.DefaultMeasure = true;
                DefUnit.Status = ObjectStatus.Active;
                DefUnit.Unit = 1;
                DefUnit.BaseUnitCount = 1;
                DefUnit.Save();
                DefUnits.Add(DefUnit);
            }
            return DefUnits;
        }

    }
}
