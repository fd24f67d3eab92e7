/*
 * Reads UnitMeasureType rows (ID and name) into a bindable list and looks up names by ID. Load
 * builds the SELECT and PopulateFromReader turns each row into a UnitMeaserType through its Fill.
 * GetUnitMeaserTypes loads every row by passing an empty condition.
 */
using System;
using System.Linq;
using Dramelio.Common;
using Dramelio.Data;
using System.Data.SqlClient;
using System.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Inventory
{
    public class UnitMeaserTypeCollection : GBindingList<UnitMeaserType>
    {
        public void Load(string Condition)
        {
            string strSQL = "Select UnitMeasureTypeID , Name from UnitMeasureType ";
           
            if (!string.IsNullOrEmpty(Condition.Trim()))
            {
                // The test is case-insensitive. "Name = 'Box'" gets " where " put in front, while
                // "WHERE Name = 'Box'" is appended as is.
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
                    UnitMeaserType umt = new UnitMeaserType();
                    umt.Fill(rdr);
                    // The list is not cleared first, so a second Load appends the rows again.
                    this.Add(umt);
                }
            }
        }

        public static UnitMeaserTypeCollection GetUnitMeaserTypes()
        {
           UnitMeaserTypeCollection UMTC = new UnitMeaserTypeCollection();
           UMTC.Load("");
           return UMTC;
        }

        /// <summary>
        /// Scans the loaded items in order and returns the first name that matches. Returns an
        /// empty string when no type has that ID.
        /// </summary>
        public virtual string GetUOMName(int UOMID)
        {
            foreach(UnitMeaserType umt in this)
            {
                if (umt.UnitMeasureTypeID== UOMID)
                    return umt.Name;
            }
            return "";
        }

    }
}
