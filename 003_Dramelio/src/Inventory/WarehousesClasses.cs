/*
 * Reads warehouse figures from the database and builds warehouse lists. WarehouseAnalyzer inherits
 * a WareHouseID from Warehouse and splices that id into SQL text. Its public methods run a query
 * through DbTools, read each row by column position into an ItemAnalysisItem, and return the items
 * as a SortBList. Warehouses loads Warehouse rows through one shared reader loop,
 * PopulateFromReader. Its Transfer method collects bill items into a single InventoryTransfer and
 * saves it.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Data;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Xml.Serialization;
using System.Data.SqlClient;
using Microsoft.Win32;
using Dramelio.Data.Attributes;
using Dramelio.Reports;

namespace Dramelio.Inventory
{
    public class WarehouseAnalyzer : Warehouse
    {
        /// <summary>
        /// Picks which aggregate query GetObjValue runs. The His members filter by this
        /// WareHouseID, while the All members run the same query over every row.
        /// </summary>
        enum analItemType
        {
            /// <summary>
            /// Date of the last job
            /// </summary>
            LastJobDate=0,
            GuestCount,
            AllGuestCount,
            HisOrderCount,
            AllOrderCount,
            HisOrderValue,
            AllOrderValue

        }


        #region constructors
        public WarehouseAnalyzer(int WareHouseID)
            : base(WareHouseID)
        {
        }
        public WarehouseAnalyzer()
        {
        }
        #endregion
        #region private methods
        /// <summary>
        /// Builds the SQL text for the chosen type and runs it as a scalar query. A null result or
        /// a database null both come back as null, so a Sum over no matching rows also yields null.
        /// </summary>
        private object GetObjValue(analItemType type)
        {
            object val = null;
            string Sql = null;
            switch (type)
            {
                case analItemType.LastJobDate:
                    // Matches cases where the id is either the creator or a linked user. The
                    // descending order puts the latest open date in the first row.
                    Sql = "Select OpenDate from Cases Inner Join CasesUsers CS on Cases.ID = Cs.CaseID where CreatorID = "
                    + WareHouseID + " or UserID=" + WareHouseID + " Order By OpenDate Desc";
                    break;
                case analItemType.GuestCount:
                    Sql = "select Sum(Cast(Value as int)) from CasesUdfs where Title='GuestCount' and UserID= "
                        + WareHouseID;
                    break;
                case analItemType.AllGuestCount:
                    Sql = "select Sum(Cast(Value as int)) from CasesUdfs where Title='GuestCount'  ";
                    break;
                // Counts only priced lines in the Sold status, so free and unsold lines add
                // nothing to the quantity.
                case analItemType.HisOrderCount:
                    Sql = "select Sum(qty) from caseItems   ";
                    Sql += " where price >0 and ItemStatus = " + (int)ItemStatus.Sold + " and CreatorID = "
                         +WareHouseID ;
                    break;
                case analItemType.AllOrderCount:
                    Sql = "select Sum(qty) from caseItems where price >0 and ItemStatus =  "+ (int)ItemStatus.Sold ;
                    break;
                // Unlike the counts, the order value sums Price over every status and includes
                // zero prices.
                case analItemType.HisOrderValue:
                    Sql = "Select Sum(Price)  from CaseItems where CreatorID=" + WareHouseID;
                    break;
                case analItemType.AllOrderValue:
                    Sql = "Select Sum(Price)  from CaseItems ";
                    break;
            }
            val = DbTools.ExecuteScaller(Sql, null, DataCon.ConnectionString);
            return (((val != null) && !AConv.IsDBNull(val)) ? val : null);
        }
        #endregion
        #region override methods
        #endregion
        #region public methods

        /// <summary>
        /// The bills of this warehouse dated from FromDate to the end of toDate.
        /// </summary>
        public Bills GetBills(DateTime FromDate, DateTime toDate)
        {
            Bills bl = new Bills();
            bl.Load(" WareHouseID=" + WareHouseID);
            // Loads all of the warehouse's bills, then trims them in memory. For example, FromDate
            // 3 Mar 10:30 becomes 3 Mar 00:00 and is inclusive. toDate 5 Mar 14:00 gives a cutoff
            // of 6 Mar 00:00 that is exclusive, so a bill at 5 Mar 23:59 is kept.
            bl.RemoveAll(b => b.BillDate < FromDate.Date || b.BillDate >= toDate.Date.AddDays(1));
            return bl;
        }

        public SortBList<ItemAnalysisItem> GetItemsBalance()
        {
            // Columns are read by position: 0 is the name, 1 the on-hand quantity and 2 the
            // reorder quantity. GetInt32 needs both quantities to be int columns.
            string Sql = "select Name ,OnHandQty,ReOrderQty from WareHouseItemBalance where WareHouseID = " + WareHouseID;
            List<ItemAnalysisItem> items = new List<ItemAnalysisItem>();
            using (IDataReader r = DbTools.ExecuteReader(Sql, null, DataCon.ConnectionString))
            {
                while (r.Read())
                {
                    ItemAnalysisItem item = new ItemAnalysisItem(r.GetString(0));
                    if (!r.IsDBNull(1))
                        item.OnHandQty = (decimal)r.GetInt32(1);
                    if (!r.IsDBNull(2))
                        item.ReorderQty = r.GetInt32(2).ToString();
                    items.Add(item);

                }
            }
            return new SortBList<ItemAnalysisItem>(items);
        }

        public SortBList<ItemAnalysisItem> GetItemsImports()
        {
            // Grouping on unit as well as item means an item imported in two units yields two
            // rows, each joined to LineItems for its name.
            string Sql = "Select   LineItems.Name ,vb.Qty,vb.UnitMeasureId From (";

            // Adds up the quantities of the bill lines per item and unit: three lines of 5 give 15.
            Sql +=" select  VendorBillItems.UnitMeasureID ,Cast(Sum(QTy) as int) QTY,VendorBillItems.WareHouseID,LineItemID from VendorBillItems ";
            // Only bill lines with Status 0 are counted.
            Sql+=" where(Status = 0)   And WareHouseID="+ WareHouseID;
            Sql+=" Group By VendorBillItems.UnitMeasureID , VendorBillItems.WareHouseID ,LineItemID";
            Sql+= ") vb Inner Join LineItems On vb.LineItemID = LineItems.ID";
            List<ItemAnalysisItem> items = new List<ItemAnalysisItem>();
            using (IDataReader r = DbTools.ExecuteReader(Sql, null, DataCon.ConnectionString))
            {
                while (r.Read())
                {
                    ItemAnalysisItem item = new ItemAnalysisItem(r.GetString(0));
                    if (!r.IsDBNull(1))
                    {
                        // The sum is cast to int, which matches GetInt32 here.
                        int qty = r.GetInt32(1);
                        item.ImportedQty = qty.ToString();
                    }
                    if (!r.IsDBNull(2))
                    {
                        // The unit id is stored on the item as text.
                        int qty = r.GetInt32(2);
                        item.UnitMeasureID = qty.ToString();
                    }
                    items.Add(item);

                }
            }
            return new SortBList<ItemAnalysisItem>(items);
        }

        public SortBList<ItemAnalysisItem> GetItemsSales()
        {
            string Sql = null;
            Sql = "Select   LineItems.Name ,vb.Qty From (";
            // As with imports, this adds up the quantities of the sale lines per item.
            Sql +=" select Cast(Sum(QTy) as int) qty ,WareHouseID,LineItemID from CaseItems ";
            // Only lines with ItemStatus 0 count here. There is no unit grouping, so quantities in
            // different units of one item are added together.
            Sql+="             where  (Itemstatus = 0)  And WareHouseID=" + WareHouseID;
            Sql+=" Group By   WareHouseID ,LineItemID";
            Sql+=" ) vb Inner Join LineItems On vb.LineItemID = LineItems.ID";
            List<ItemAnalysisItem> items = new List<ItemAnalysisItem>();
            using (IDataReader r = DbTools.ExecuteReader(Sql, null, DataCon.ConnectionString))
            {
                while (r.Read())
                {
                    ItemAnalysisItem item = new ItemAnalysisItem(r.GetString(0));
                    if (!r.IsDBNull(1))
                        item.SalesQty = r.GetInt32(1);
                    items.Add(item);

                }
            }
            return new SortBList<ItemAnalysisItem>(items);


        }



        #endregion
    }


    #region Collections
    public class Warehouses : GBindingList<Warehouse>
    {
        #region public methods
        public static Warehouses GetActiveWareHouses()
        {
            Warehouses mycol = new Warehouses();
            // Keeps only rows whose status is 0.
            mycol.PopulateFromReader("Select * from Warehouses where status=" + 0, null);
            return mycol;
        }
        /// <summary>
        /// Builds a new Warehouse for each row through Fill and adds it to this list. The finally
        /// block disposes the reader even when Fill throws midway.
        /// </summary>
        private void PopulateFromReader(string Sql, System.Data.SqlClient.SqlParameter[] Parms)
        {
            System.Data.IDataReader r = DbTools.ExecuteReader(Sql, Parms, DataCon.ConnectionString);
            try
            {
                while (r.Read())
                {
                    Warehouse wr = new Warehouse();
                    wr.Fill(r);
                    base.Add(wr);
                }
            }
            finally
            {
                if (r != null)
                    r.Dispose();
            }

        }
        public static Warehouses GetWarehouses()
        {
            Warehouses mycol = new Warehouses();
            mycol.PopulateFromReader("Select * from Warehouses ", null);
            return mycol;
        }



        /// <summary>
        /// Puts every bill item into one InventoryTransfer, in list order, moving from
        /// FromWareHouseID to ToWareHouseID. An empty list still reaches Save with no lines. Any
        /// exception from Save is rethrown unchanged.
        /// </summary>
        public static void Transfer(List<BillItem> Items, int FromWareHouseID, int ToWareHouseID)
        {


            InventoryTransfer it = new InventoryTransfer();
            foreach (BillItem bi in Items)
            {
                it.AddItem(FromWareHouseID, ToWareHouseID, bi.UnitMeasureID, bi.LineItemID, bi.Qty);
            }
            it.dirty = true;

            try
            {
                it.Save();
            }
            catch (Exception)
            {

                throw;
            }
        }

        #endregion


    }


    #endregion
}
