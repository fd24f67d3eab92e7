using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Pricing
{
    /// <summary>
    /// The price lists, in priority order.
    /// </summary>
    [Serializable]
    public class PriceListCollection : List<PriceList>
    {
        public void Load()
        {
            Clear();
            // The column order is the one PriceList.Fill reads.
            using (IDataReader reader = DbTools.ExecuteReader("Select Name , PriceListID , Status , AssignedTo , Priority , AutoSelect From PriceLists Order By Priority , Name", null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    PriceList pl = new PriceList();
                    pl.Fill(reader, false);
                    Add(pl);
                }
        }

        public PriceList GetPriceListByID(int PriceListID)
        {
            return this.FirstOrDefault(pl => pl.PriceListID == PriceListID);
        }

        /// <summary>
        /// The lists assigned in one of the given ways, in priority order.
        /// </summary>
        public static PriceListCollection GetPriceListByType(PriceListAssignType[] types)
        {
            PriceListCollection all = new PriceListCollection();
            all.Load();
            PriceListCollection ret = new PriceListCollection();
            ret.AddRange(all.Where(pl => types.Contains(pl.AssignedTo)));
            return ret;
        }

        /// <summary>
        /// The name of the list an order without a fixed list is priced by now (as GetItemPrice
        /// picks it for no client): the first active list, by priority, that is selected by its
        /// schedule and whose schedule is on now; else the default list.
        /// </summary>
        public static string GetCurrentPriceListName()
        {
            PriceListCollection all = new PriceListCollection();
            all.Load();
            PriceList current = all.FirstOrDefault(pl => pl.Status == ObjectStatus.Active && pl.AutoSelect && pl.Schedule.IsAvaNow)
                ?? all.FirstOrDefault(pl => pl.Status == ObjectStatus.Active && pl.AssignedTo == PriceListAssignType.DefaultPriceList);
            return current == null ? "" : current.Name;
        }
    }
}
