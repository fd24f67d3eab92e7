/*
 * Lists UnitMeasureGroup rows and works out which group applies to a line item.
 * GetItemUnitMeaserGroup looks for a relUnitMeasureGroup link on the item itself and, failing
 * that, one on the item's category. It then loads that group and has each of its UnitMeasures
 * fetch the item's last price.
 */
using System.Collections.Generic;
using System.Linq;
using Dramelio.Data;
using ConversionExtension = Dramelio.Data.Extensions.ConversionExtension;
using Dramelio.Data.Tools;
using System.Data;

namespace Dramelio.Inventory
{
    public class UnitMeasureGroupCollection : List<UnitMeasureGroup>
    {
        public void Load(string condition)
        {
            // Clearing first makes a reload replace the contents instead of adding to them.
            this.Clear();
            string sql = "select umg.* from UnitMeasureGroup umg";
            using (IDataReader rdr = DbTools.ExecuteReader(sql, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    UnitMeasureGroup m = new UnitMeasureGroup();
                    m.Fill(rdr);
                    this.Add(m);
                }
            }
        }
        public static UnitMeasureGroup GetItemUnitMeaserGroup(int LineItemID)
        {
            object groupID = null;
            groupID = DbTools.ExecuteScaller("select UnitMeasureGroupID from relUnitMeasureGroup where LineItemID = "+ LineItemID, null, DataCon.ConnectionString);
            // A link on the item itself takes precedence. The category-level link is consulted
            // only when the item-level lookup gives nothing as text.
            if (string.IsNullOrEmpty(groupID.ToString()))
            {
                groupID = DbTools.ExecuteScaller("select UnitMeasureGroupID from relUnitMeasureGroup where CategoryID in (select CategoryID from LineItems where ID = "+ LineItemID+" ) ", null, DataCon.ConnectionString);
            }
            if (!string.IsNullOrEmpty(groupID.ToString()))
            {
                UnitMeasureGroup m = new UnitMeasureGroup();
                m.Load(" UnitMeasureGroupID=" + groupID.ToString());
                // Each unit in the group fetches its last price for this item before the group is
                // returned.
                foreach (UnitMeasure u in m.UnitMeasures)
                    u.GetLastItemPrice(LineItemID);
                return m ;
            }
            // Reached when neither the item nor its category has a group link.
            return null;
        }


    }
}
