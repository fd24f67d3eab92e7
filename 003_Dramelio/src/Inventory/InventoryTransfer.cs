/*
 * Records a stock move between warehouses as a header plus paired line items, and keeps a
 * bill-bound list of transfer items. AddItem queues a negative line for the source warehouse and a
 * positive one for the target. Save writes the header through the base class, requires a nonzero
 * InventoryTransferID, stamps each line with it and saves the lines on the same connection. Every
 * Save and Load opens its own DataCon when given none, and then also commits (Save only) and
 * closes it; a caller-supplied connection is left for the caller to commit.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Dramelio.Data.Attributes;
using Dramelio.Data;
using System.Xml.Serialization;
using Dramelio.Common;

namespace Dramelio.Inventory
{
    [Serializable]
    [XmlRoot("InventoryTransfers")]
    [DBTable("InventoryTransfers", new string[] { "InventoryTransferID" }, "InventoryTransferID", "FillPricekey")]
    public class InventoryTransfer : TORVARABase
    {
        
        string insStatment ;
        // Pending lines, written only by Save(DataCon) once the header has an ID.
        List<InventoryTransferItem>  _Items; 
             


        public InventoryTransfer()
        {
            insStatment= "INSERT INTO  [InventoryAdjustment]([LineItemID],[Qty] ,[WareHouseID] ,[CreateDate] ,[CreateByID] ,[InventoryTransferID]) VALUES ";
            _Items = new List<InventoryTransferItem>();
            // Subscribed per instance so defaults are filled whenever the base class raises
            // ValidateObject.
            ValidateObject+=new ValidateEventHandler(InventoryTransfer_ValidateObject);
        }

        // Fills only fields still at their defaults: a DateTime.MinValue date becomes the current
        // local time and a zero creator becomes the current user's ID; values set explicitly are
        // kept.
        void InventoryTransfer_ValidateObject()
        {
            if (this.CreateDate == DateTime.MinValue)
                 this.CreateDate  = DateTime.Now;
            if (this.CreateByID == 0)
                       this.CreateByID = Dramelio.Common.Services.CurrentUser.ID;
         }

        int _InventoryTransferID;
        [DBField("InventoryTransferID", System.Data.SqlDbType.VarChar, false, false)]
        public virtual int InventoryTransferID
        {
            get
            {
                return _InventoryTransferID;
            }
            set
            {
                _InventoryTransferID = value;
            }
        }
        int _CreateByID;
        [DBField("CreateByID", System.Data.SqlDbType.VarChar, false, false)]
        public virtual int CreateByID
        {
            get
            {
                return _CreateByID;
            }
            set
            {
                _CreateByID = value;
            }
        }
        System.DateTime _CreateDate;
        [DBField("CreateDate", System.Data.SqlDbType.VarChar, false, false)]
        public virtual System.DateTime CreateDate
        {
            get
            {
                return _CreateDate;
            }
            set
            {
                _CreateDate = value;
            }
        }

        List<InventoryTransferItem> Items
        {
            get { return _Items; }
        }
        
        /// <summary>
        /// Load
        /// </summary>
        /// <returns>bool</returns>
        public virtual bool Load(int InventoryTransferID)
        {
            // The ID is concatenated into the filter; MarkClean runs after loading whether or not
            // a row was found.
            bool result = base.Load(" inventoryTransferID=" + InventoryTransferID);
            this.MarkClean();
            return result;
        }

        public virtual bool Save()
        {
            // Passing null makes Save(DataCon) create, commit and close its own connection.
            return Save(null);
        }

        // Example: Qty 5 from warehouse 1 to 2 adds (warehouse 1, -5) then (warehouse 2, +5), so
        // the item's total stock is unchanged; nothing is written until Save.
        public virtual void AddItem(int FromWareHouseID,int ToWareHouseID,int UnitMeasureID, int ItemID, decimal Qty) 
        {
            InventoryTransferItem fromItem = new InventoryTransferItem(this);
            fromItem.WareHouseID = FromWareHouseID;
            fromItem.UnitMeasureID = UnitMeasureID;
            fromItem.LineItemID = ItemID;
            fromItem.Qty = Qty * -1;
            InventoryTransferItem toItem = new InventoryTransferItem(this);
            toItem.WareHouseID = ToWareHouseID;
            toItem.UnitMeasureID = UnitMeasureID ;
            toItem.LineItemID = ItemID;
            toItem.Qty  = Qty;
            Items.Add(fromItem);
            Items.Add(toItem);
        }
        // Drops only the pending lines; header fields stay as they are.
        public virtual void Clear()
        {
            Items.Clear();
        }
        public virtual bool Save(DataCon dcon)
        {
            // True means the caller owns the connection and its commit; false means this method
            // created it and must commit and close it.
            bool commitDone = true;
            if (dcon == null)
            {
                dcon = new DataCon(DataCon.ConnectionString);
                commitDone = false;
            }

            try
            {
                base.Save(dcon);
                // base.Save is expected to set the ID; if it is still zero, no line is written and
                // the catch rolls back.
                if (InventoryTransferID == 0) { throw new Exception("Inventory Tranfer couldnot be saved as this time"); }
                foreach (InventoryTransferItem item in Items)
                {
                    // Each line gets the header's ID here, replacing any ID set on it earlier.
                    item.InventoryTransferID = this.InventoryTransferID;
                    item.Save(dcon);
                }
                if (!commitDone) dcon.Commit();

            }
            catch (Exception exc)
            {
                // Rolls back even on a caller-supplied connection, then rethrows the original
                // exception.
                dcon.RollBack();
                throw;
            }
            finally
            {
                if (!commitDone)
                    dcon.Close();
            }
            return true;
        }
    }
    /// <summary>
    /// Item list bound to a Bill and filled from the database when constructed.
    /// </summary>
    public class InventoryTransferItems : List<InventoryTransferItem>
    {

        /// <summary>
        /// Owner bill
        /// </summary>
        private readonly Bill ParentBill;

        /// <summary>
        /// this is the DB Class
        /// </summary>
        private DataCon dbHandler;

        /// <summary>
        /// this is the internal handler
        /// </summary>
        private DataCon innerdbHandler;


        public InventoryTransferItems(Bill ParentBIll)
        {
            ParentBill = ParentBIll;
            // Reuses the bill's DBContext for loading; if that is null, Load opens and disposes a
            // connection of its own.
            innerdbHandler = ParentBIll.DBContext;
            Load(ParentBIll.BillID);
        }

        public virtual decimal Total
        {
            get
            {
                decimal result = 0;
                // Sums Amount over every item; an empty list gives 0.
                foreach (InventoryTransferItem item in this)
                    result += item.Amount;
                return result;
            }
        }
        internal bool dirty
        {
            get
            {
                // Stops at the first dirty item; an empty list reports false.
                foreach (InventoryTransferItem item in this)
                    if (item.dirty)
                        return true;
                return false;
            }
        }
        public void Load(int BillID)
        {
            // Cleared first so repeated loads replace the items instead of appending.
            this.Clear();
            bool commitDone = true;
            if (innerdbHandler == null)
            {
                innerdbHandler = new DataCon(DataCon.ConnectionString);
                commitDone = false;
            }
            try
            {
                innerdbHandler.CommandText ="Select * from VendorBillItems WHere BillID="+BillID;
                using (System.Data.IDataReader dr = innerdbHandler.ExecuteReader())
                {
                    while (dr.Read())
                    {
                        InventoryTransferItem item = new InventoryTransferItem();
                        item.Fill(dr);
                        this.Add(item);
                    }
                }
            }
            catch (Exception exc)
            {
                throw;
            }
            finally
            {
                // Only a self-opened connection is closed, disposed and reset to null, so the next
                // Load opens a fresh one.
                if (!commitDone)
                {
                    innerdbHandler.Close();
                    innerdbHandler.Dispose();
                    innerdbHandler = null;
                }
            }

        }
        public void Save(DataCon dcon)
        {
            bool commitDone = true;
            try
            {
                // Returns before any connection is opened; commitDone is still true, so finally
                // closes nothing.
                if (!dirty) return;
                if (dcon == null)
                {
                    dcon = new DataCon(DataCon.ConnectionString);
                    commitDone = false;
                }
                // Kept in a field because SaveItem, passed to ForEach, receives only the item.
                dbHandler = dcon;

                this.ForEach(new Action<InventoryTransferItem>(SaveItem));
                if (!commitDone) dcon.Commit();
            }
            catch (Exception exc)
            {
                dbHandler.RollBack();
                throw;
            }
            finally
            {
                if (!commitDone)
                {
                    dcon.Close();
                    dcon.Dispose();
                }
            }

        }

       private void SaveItem(InventoryTransferItem Item)
        {
           // An item with WareHouseID 0 takes the bill's warehouse; with bill warehouse 3 it is
           // saved with 3.
           if (Item.WareHouseID == 0)
               Item.WareHouseID = ParentBill.WareHouseID;
            Item.Save(dbHandler);
        }
    }

}
