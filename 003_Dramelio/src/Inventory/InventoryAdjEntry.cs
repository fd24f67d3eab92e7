/*
 * Holds one inventory adjustment record, read from and written to the InventoryAdjustment table
 * through the DBField-mapped properties and the base class's Load and Save, plus a static stock
 * report query. The constructor sets Description to an empty string, loads the stored row when
 * given a positive id, then defaults CreateDate and hooks a validation handler that fills in the
 * creator. CurrentBalance and ItemName query the database when read instead of being stored with
 * the row. CreateEntry builds and saves a new entry in one call, and GetInventoryAdjReport returns
 * one row per matching line item with its on-hand count.
 */
using System;
using System.Collections;
using System.Xml.Serialization;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Common;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using System.Data.SqlClient;

namespace Dramelio.Inventory
{
    [Serializable]
    [XmlRoot("InventorySummary")]
    [DBTable("InventoryAdjustment", new string[] {"InventoryAdjEntryID"}, "InventoryAdjEntryID", "FillPricekey")]
    public class InventoryAdjEntry : TORVARABase
    {
        public InventoryAdjEntry() : this(0)
        {
        }

        // An EntryID of zero or less gives a blank entry. Load runs before the CreateDate check,
        // so a date read from the row is kept and only a still-MinValue date becomes now.
        public InventoryAdjEntry(int EntryID)
        {
            Description = "";

            if (EntryID > 0)
            {
                this.Load(EntryID);
            }

            if (this.CreateDate == DateTime.MinValue) this.CreateDate = DateTime.Now;
            // The handler is attached per instance on every construction path, because the
            // parameterless constructor chains here.
            this.ValidateObject += new ValidateEventHandler(this.InventoryAdjEntry_ValidateObject);
        }

        private int _CreateByID;
        private decimal _CurrentBalance;
        private string _ItemName;
        private int _inventoryAdjEntryID;
        private int _qty;
        private int _warehouseID;
        private int _lineItemID;
        private DateTime _createDate;
        private int _createByID;
        private string _description;
        // Runs the query on every read. When it returns null or DBNull, the value from the last
        // successful read is returned, or 0 if none has succeeded.
        public virtual decimal CurrentBalance
        {
            get
            {
                object item = DbTools.ExecuteScaller(" select Value from InventorySummary where ID = " + this.LineItemID, null, DataCon.ConnectionString);
                if ((item != null) && !AConv.IsDBNull(item))
                {
                    this._CurrentBalance = item.ToDecimal();
                }

                return this._CurrentBalance;
            }
        }
     
       
        public virtual string ItemName
        {
            // The name is cached after the first non-null result. A null result leaves the cache
            // empty, so the next read queries again.
            get { return (this._ItemName ?? (this._ItemName = ((string) DbTools.ExecuteScaller("Select Name from LineItems where ID = " + this.LineItemID, null, DataCon.ConnectionString)))); }
     
        }
         [DBField("InventoryAdjEntryID", SqlDbType.Int)]
        public virtual int InventoryAdjEntryID
        {
            get { return this._inventoryAdjEntryID; }
            set { this._inventoryAdjEntryID = value; }
        }
         [DBField("Qty", SqlDbType.Int)]
        public virtual int Qty
        {
            get { return this._qty; }
            set { this._qty = value; }
        }
         [DBField("WarehouseID", SqlDbType.Int)]
        public virtual int WarehouseID
        {
            get { return this._warehouseID; }
            set { this._warehouseID = value; }
        }
         [DBField("LineItemID", SqlDbType.Int)]
        public virtual int LineItemID
        {
            get { return this._lineItemID; }
            set { this._lineItemID = value; }
        }
         [DBField("CreateDate", SqlDbType.DateTime)]
        public virtual DateTime CreateDate
        {
            get { return this._createDate; }
            set { this._createDate = value; }
        }

        [DBField("CreateByID", SqlDbType.Int)]
        public virtual int CreateByID
        {
            get { return this._createByID; }
            set { this._createByID = value; }
        }

        [DBField("Description", SqlDbType.NVarChar, true)]
        public virtual string Description
        {
            get { return this._description; }
            set { this._description = value; }
        }

        private void InventoryAdjEntry_ValidateObject()
        {
            // Only a creator id of 0 is replaced by the current user, so an id set explicitly
            // before validation is kept.
            this.CreateByID = (this.CreateByID==0?Services.CurrentUser.ID:this.CreateByID);
        }

        public virtual bool Load(int InventoryAdjEntryID)
        {
            // Builds the where clause from the id and returns the base loader's result unchanged.
            return base.Load(" Where InventoryAdjEntryID = " + InventoryAdjEntryID);
        }



        // Qty stays 0 and CreateDate is set to now by the constructor. CreateByID is filled by the
        // validation handler if that runs before the row is written.
        public static void CreateEntry(int ItemID, int WareHouseID, string Desc)
        {
            var entry = new Dramelio.Inventory.InventoryAdjEntry
                            {LineItemID = ItemID, WarehouseID = WareHouseID, Description = Desc};
            	
            entry.Save();
        }

        // The Warehouse name column is added only when WareHouseID is above 0, and the category
        // filter only when CategoryID is above 0. For example, CategoryID 0 and WareHouseID 3 give
        // the columns warehouseid, id, Warehouse, NAME, Onhand, ReorderQty and the fixed link-text
        // column, across every category, sorted by name.
        public static DataTable GetInventoryAdjReport(int CategoryID, int WareHouseID)
        {
            string sql = null;
             sql = "SELECT @warehouseid [warehouseid],lit.id , ";

            if (WareHouseID > 0)
            {
                sql += " (SELECT NAME FROM dbo.Warehouses wr WHERE warehouseid =@warehouseid) Warehouse  , ";
            }
            // Onhand is computed per row by the database function, using the warehouse id
            // parameter.
            sql += "NAME ,  dbo.GetItemInventoryCount(lit.ID, @warehouseid)   Onhand,ReorderQty  ,'Click here to adjust' ['']";
            
            sql += " FROM LineItems lit  ";
            sql += " INNER JOIN dbo.CompaniesAccounts ca ON ca.companyaccountid = lit.id";
            sql += " AND companyid = @companyID  WHERE TYPE =2 AND lit.Active =0 ";
            if (CategoryID > 0)
            {
                sql += " AND CategoryID =@categoryID ";
            }

            sql += " Order By Lit.Name";

            DataTable dt = new DataTable();

            // All three parameters are always passed, even when the optional clauses that use them
            // were not added to the text.
            var qryparam = new ArrayList();
            qryparam.Add(new SqlParameter("CategoryID", CategoryID));
            qryparam.Add(new SqlParameter("WareHouseID", WareHouseID));
            qryparam.Add(new SqlParameter("CompanyID", Common.Services.CurrentCompanyID));

            DbTools.Fill(ref dt, sql, Common.Services.ConnectionString, (SqlParameter[]) qryparam.ToArray(typeof (SqlParameter)));

            return dt;
        }
    }
}
