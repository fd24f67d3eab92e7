using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Pricing
{
    /// <summary>
    /// The min charges of one price list, one per table type. Removed entries are deleted on Save.
    /// </summary>
    [Serializable]
    public class PriceListMinChargeCollection : GList<PriceListMinCharge>
    {
        public PriceListMinChargeCollection(PriceList parent, DataCon dcn)
        {
            // A new list (ID 0) has no stored min charges.
            if (parent == null || parent.PriceListID == 0) return;
            using (IDataReader reader = DbTools.ExecuteReader("Select * from PriceListMinCharges where PriceListID=@PriceListID",
                new IDataParameter[] { new SqlParameter("PriceListID", parent.PriceListID) }, DataCon.ConnectionString, dcn))
                while (reader.Read())
                {
                    PriceListMinCharge item = new PriceListMinCharge();
                    item.Fill(reader);
                    Add(item);
                }
        }

        /// <summary>
        /// The min charge set for a table type, or null when there is none.
        /// </summary>
        public PriceListMinCharge GetTableMinCharge(int tableType)
        {
            foreach (PriceListMinCharge item in this)
                if ((int)item.TableType == tableType)
                    return item;
            return null;
        }

        public void Save(DataCon dcn, int PriceListID)
        {
            foreach (PriceListMinCharge item in DeletedList)
                if (item.MinChargeID != 0)
                    item.Delete(dcn, "");
            DeletedList.Clear();
            foreach (PriceListMinCharge item in this)
            {
                if (item.PriceListID != PriceListID) item.PriceListID = PriceListID;
                item.Save(dcn);
            }
        }
    }
}
