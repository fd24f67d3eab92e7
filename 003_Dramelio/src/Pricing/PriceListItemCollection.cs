using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Pricing
{
    /// <summary>
    /// The item prices of one price list. Entries removed from the list are deleted on Save.
    /// </summary>
    [Serializable]
    public class PriceListItemCollection : GList<PriceListItem>
    {
        public void Load(int PriceListID)
        {
            Clear();
            DeletedList.Clear();
            // A new list (ID 0) has no stored prices.
            if (PriceListID == 0) return;
            using (IDataReader reader = DbTools.ExecuteReader("Select * from PriceListItems where PriceListID=@PriceListID", new IDataParameter[] { new SqlParameter("PriceListID", PriceListID) }, DataCon.ConnectionString))
                while (reader.Read())
                {
                    PriceListItem item = new PriceListItem();
                    item.Fill(reader);
                    Add(item);
                }
        }

        /// <summary>
        /// Runs on the caller's connection, which commits: every entry is stamped with the list's ID.
        /// </summary>
        public void Save(int PriceListID, DataCon dcn)
        {
            foreach (PriceListItem item in DeletedList)
                if (item.PriceListItemID != 0)
                    item.Delete(dcn, "");
            DeletedList.Clear();
            foreach (PriceListItem item in this)
            {
                if (item.PriceListID != PriceListID) item.PriceListID = PriceListID;
                item.Save(dcn);
            }
        }
    }
}
