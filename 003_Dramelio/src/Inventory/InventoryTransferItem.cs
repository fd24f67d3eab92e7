/*
 * Represents one line of an inventory transfer, stored as a VendorBillItems row, which on save
 * also writes a LineItemTransaction recording the quantity and warehouse. Choosing an item through
 * LineItemID copies the catalog item's cost and unit when no cost is set yet. The UnitMeasureID
 * getter lazily adopts the item's preferred unit and rescales Qty to it. Save writes the row
 * through the base class, then fills and saves the linked transaction with the same DataCon. Fill
 * rebuilds an instance from a data reader by column position, bypassing the setters' side effects.
 * Balance and name lookups query the database when read.
 */
using System;
using Dramelio.Data;
using System.ComponentModel;
using Dramelio.Common;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Catalog;
using Dramelio.Data.Tools;
using Dramelio.Data.Attributes;
using System.Data.Common;

namespace Dramelio.Inventory
{
    [DBTable("VendorBillItems", new string[] { "BillItemID" }, "BillItemID", "FillPricekey")]
    public class InventoryTransferItem : TORVARABase
    {  
        private decimal _Amount;
        private decimal _CurrentBalance;
        private int _InventoryTransferID;
        private string _ItemName;
        private LineItem _mLineLineItem;
        private int _LineItemID;
        private LineItemTransaction _LineItemTxn;
        private InventoryTransfer _ParentBill;
        private UnitMeasure _UnitMeasure;
        private int _UnitMeasureID;

        // Only this constructor stores a parent. The id-based constructors leave ParentBill null.
        public InventoryTransferItem(InventoryTransfer ParentBill)
        {
            _ParentBill = ParentBill;
            ValidateObject += new ValidateEventHandler(InventoryTransferIte_ValidateObject);
        }

        public InventoryTransferItem():this(0)  
        {

        }
        // Loads the stored row only when ItemID is above 0. Otherwise it gives an empty item.
        public InventoryTransferItem(int ItemID)
        {
            if (ItemID > 0)
            {
                this.Load(ItemID);
            }
           
            ValidateObject += new ValidateEventHandler(InventoryTransferIte_ValidateObject);
        }

        void InventoryTransferIte_ValidateObject()
        {
            // Defaults are applied only to unset values: a MinValue date becomes now and a creator
            // id of 0 becomes the current user.
            if (CreateDate == DateTime.MinValue)
            {
                CreateDate = DateTime.Now;
            }
            if (CreateByID == 0)
            {
                CreateByID = Services.CurrentUser.ID;
            }
        }
        public virtual decimal CurrentBalance
        {
            get
            {
                object obal;
                // Filters by both item and warehouse. A null or DBNull result returns the
                // previously read value, initially 0.
                obal = DbTools.ExecuteScaller(" select Value from InventorySummary where ID = " + LineItemID + " And WareHouseID=" + WareHouseID, null, DataCon.ConnectionString);
                if (obal != null && !AConv.IsDBNull(obal))
                    _CurrentBalance = Convert.ToDecimal(obal);
                return _CurrentBalance;
            }
        }

        public LineItemTransaction LineItemTxn
        {
            get
            {
                // Created and loaded by BillItemID once, on first access. A later BillItemID
                // change does not reload it, and Save only overwrites its fields.
                if (_LineItemTxn == null)
                {
                    _LineItemTxn = new LineItemTransaction();
                    _LineItemTxn.loadByBillItemID(BillItemID);
                }

                return _LineItemTxn;
            }
        }

        public UnitMeasure UnitMeasure
        {
            get
            {

                // Built from UnitMeasureID on first read and cached, so later unit changes are not
                // reflected here.
                return (this._UnitMeasure ??(this._UnitMeasure =new UnitMeasure(UnitMeasureID)));
            }
        }

        #region Database bound properties

        [DBField("BillItemID", SqlDbType.Int)]
        public virtual int BillItemID { get; set; }

        [DBField("Description",SqlDbType.VarChar,true)]
        public virtual string Description {get;set;}
        
        [DBField("Status", SqlDbType.Int)]
        public virtual ObjectStatus Status { get;set;}
        [Browsable(false)]
        [DBField("InventoryTransferID", SqlDbType.Int, true)]
        public virtual int InventoryTransferID { get; set; }

        [DBField("Qty", SqlDbType.Decimal)]
        public virtual decimal Qty { get; set; }

        [DBField("UnitCost", SqlDbType.Decimal)]
        public virtual decimal UnitCost { get; set; }

        [DBField("CreateDate", SqlDbType.DateTime)]
        public virtual DateTime CreateDate { get; set; }

        [DBField("CreateByID", SqlDbType.Int)]
        public virtual int CreateByID { get; set; }

        [Browsable(false)]
        [DBField("WareHouseID", SqlDbType.Int)]
        public virtual int WareHouseID { get; set; }

       
        [DBField("UnitMeasureID", SqlDbType.Int,true)]
        public virtual int UnitMeasureID 
        {
            get
            {
                // Runs only while no unit is set and an item is chosen. It takes the item's
                // preferred unit and converts Qty from base units to that unit, so Qty 24 with
                // BaseUnitCount 12 becomes 2. A count of 0 or less is treated as 1, which avoids
                // dividing by zero. Once the id is non-zero, the conversion does not repeat.
                if(_UnitMeasureID==0 && LineItemID>0)
                {
                UnitMeasure preferredUnit = LineItem.GetPreferedUnitMeasre(this.LineItemID);
                _UnitMeasureID = preferredUnit.MeasureID;
                if(preferredUnit.BaseUnitCount<=0)
                    preferredUnit.BaseUnitCount=1;
                Qty = Qty / preferredUnit.BaseUnitCount;
                }
                return _UnitMeasureID; 
            }
            set 
            {
                // Only a real change marks the object dirty.
                if (this._UnitMeasureID != value)
                {
                    this.dirty = true;
                }

                _UnitMeasureID = value;
            }
        }
       
      

        [DBField("LineItemID", SqlDbType.Int)]
        public virtual int LineItemID
        {
            get { return _LineItemID; }
            set
            {
                // Assigning the same id does nothing. A new id clears the cached LineItem so
                // LineLineItem loads the new one. Catalog cost and unit are copied only while
                // UnitCost is still 0, which keeps a cost entered earlier.
                if (_LineItemID != value)
                {
                
                    this.dirty = true;
                    this._LineItemID = value;
                    this._mLineLineItem = null;
                    if (UnitCost == 0)
                    {
                        UnitCost = LineLineItem.UnitCost;
                        UnitMeasureID = LineLineItem.UnitMeasureID;
                    }
                }
            }
        }

        [DBField("Amount", SqlDbType.VarChar)]
        public virtual decimal Amount
        {
            get { 
               // Always recomputed from Qty and UnitCost on read, so Qty 2.5 at UnitCost 4 yields
               // 10 regardless of any stored value.
               _Amount = this.Qty * this.UnitCost;
               return _Amount;
            }
            protected set { _Amount = value; }
        }

      
        #endregion

        public virtual string Name
        {
            get
            {
                return LineLineItem.Name;
            }
        }

        public InventoryTransfer ParentBill
        {
            get { return _ParentBill; }
        }

        public virtual string ItemName
        {
            get
            {
                // Reads the backing field directly. Convert.ToString turns a null result into an
                // empty string, so the name is cached after the first query.
                return (this._ItemName ?? (this._ItemName = Convert.ToString(DbTools.ExecuteScaller("Select Name from LineItems where ID = " +this._LineItemID, null, DataCon.ConnectionString))));
            }
        }

        public LineItem LineLineItem
        {
            get
            {
                // Throws when no item is chosen. Otherwise it loads the LineItem once and reuses
                // it until LineItemID changes.
                if (LineItemID == 0)
                    throw new Exception("The LineItem ID is Not set for the bill item ");

                return _mLineLineItem ?? (_mLineLineItem = new LineItem(LineItemID,true));
            }
        }

        public virtual bool Load(int BillItemID)
        {
            return base.Load("where BillItemID =" + BillItemID);
        }

        public virtual int Save()
        {
            // Reading UnitMeasureID runs the getter's lazy unit default and Qty conversion before
            // anything is written.
            var UnitMeasureInString = UnitMeasureID;
            return Save(null);
        }

        public virtual int Save(DataCon dcon)
        {
            int val = 0;
            // An unchanged object returns 0 without touching the database.
            if (!dirty)
                return val;
            var UnitMeasure =  UnitMeasureID;
            UnitMeasure.ToString();
            val = base.Save(dcon);

            // A non-positive result from the row save skips the transaction write and is passed
            // back unchanged.
            if (val <= 0)
                return val;

            LineItemTxn.LineItemID = this.LineItemID;
           
            LineItemTxn.BillItemID = this.BillItemID;
            // The cast to int truncates, so a Qty of 2.75 records an ImportQty of 2.
            LineItemTxn.ImportQty = (int)this.Qty;
            LineItemTxn.WarehouseID = WareHouseID;
            LineItemTxn.UnitMeasureID = UnitMeasureID;
            // Uses the same DataCon as the row save above.
            LineItemTxn.Save(dcon);
            return val;
        }
        #region internal methods

        // Columns are read by position: 0 BillItemID, 2 LineItemID, 3 Qty, 4 UnitCost, 5
        // UnitMeasureID, 6 WareHouseID, 7 CreateDate, 8 CreateByID, 9 Amount and 10 Status. Column
        // 1 is skipped and Description is read by name. Writing the LineItemID and UnitMeasureID
        // backing fields avoids the dirty flag, cost copying and Qty conversion in their setters.
        internal void Fill(IDataReader reader)
        {
            this.BillItemID = reader.GetInt32(0);
            this._LineItemID = reader.GetInt32(2);
            this.Qty = reader.GetDecimal(3);
            this.UnitCost = reader.GetDecimal(4);
            this._UnitMeasureID = reader.GetInt32(5);
            this.WareHouseID = reader.GetInt32(6);
            this.CreateDate = reader.GetDateTime(7);
            this.CreateByID = reader.GetInt32(8);
            this._Amount = reader.GetDecimal(9);
            this.Status = (ObjectStatus)reader.GetValue(10);
            this.Description = Convert.ToString(reader["Description"]);
        }

        #endregion

    }
}
