/*
 * Represents one line of a vendor bill, mapped to the VendorBillItems table through DB attributes,
 * with quantity, unit cost, unit measure, warehouse and a link to a catalog line item. The line
 * item, unit measure and line item transaction are created on first access and cached in fields.
 * Setting LineItemID drops the cached line item and, while no unit cost is set, copies cost and
 * measure from the new one. Save writes the row through the base class only when dirty and, if
 * that succeeds, mirrors the item's values into a LineItemTransaction saved on the same
 * connection. Fill reads a row by column position and then marks the object clean.
 */
using System;
using System.Linq;
using System.Text;
using System.Data;
using System.Data.SqlClient;

using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;

namespace Dramelio.Inventory
{
    [DBTable("VendorBillItems",
           new string[] { "BillItemID" },
           "BillItemID",
           "FillPricekey")]
    [System.Xml.Serialization.XmlRootAttribute("VendorBillItems")]
    [Serializable()]
    public class BillItem : TORVARABase, IBillItem
    {

        #region protected data

        protected string _Description;

        protected int _UnitMeasureID;

        protected internal int _BillItemID;
        // Used by database to save object
        protected LineItem _mLineLineItem;
        protected int _LineItemID;
        protected LineItemTransaction _LineItemTxn;
        protected Bill _ParentBill;
        protected UnitMeasure _UnitMeasure;
        protected ObjectStatus _Status;
        protected int _BillID; // Used by database to save object

        protected decimal _Qty;
        protected decimal _UnitCost;
        protected DateTime _CreateDate;
        protected int _CreateByID;
        protected decimal _Amount;

        protected int _WareHouseID;
        #endregion

        #region New Constructors													-------------------------------------

        public BillItem(Bill ParentBill)
        {
            _ParentBill = ParentBill;
            // Subscribes the handler so that each ValidateObject event fills in any missing
            // creation stamps.
            ValidateObject += BillIte_ValidateObject;
        }

        // Sets CreateDate to local now only while it is still DateTime.MinValue, and CreateByID to
        // the current user's ID only while it is zero, so values from Fill or from a caller are
        // kept.
        private void BillIte_ValidateObject()
        {
            if (CreateDate == DateTime.MinValue)
                CreateDate = DateTime.Now;
            if (CreateByID == 0)
                CreateByID = Dramelio.Common.Services.CurrentUser.ID;
        }


        #endregion

        #region New Properties                                                        ------------------------------

        public virtual LineItemTransaction LineItemTxn
        {
            get
            {
                // Created on first read and loaded by the BillItemID current at that moment; the
                // cached object is not reloaded if BillItemID changes later.
                if (_LineItemTxn == null)
                {
                    _LineItemTxn = new LineItemTransaction();
                    _LineItemTxn.loadByBillItemID(BillItemID);
                }
                return _LineItemTxn;
            }
            protected set
            {
                _LineItemTxn = value;
            }
        }

        [DBField("Description", SqlDbType.VarChar, true)]
        public virtual string Description
        {
            get
            {
                return _Description;
            }
            set
            {
                _Description = value;
            }
        }

        [DBField("UnitMeasureID", SqlDbType.Int, true)]
        public virtual int UnitMeasureID
        {
            get
            {
                return _UnitMeasureID;
            }
            set
            {
                _UnitMeasureID = value;
            }
        }

        public virtual UnitMeasure UnitMeasure
        {
            get
            {
                // Built from UnitMeasureID on first access; changing UnitMeasureID afterwards does
                // not refresh this cached object.
                if (_UnitMeasure == null)
                {
                    _UnitMeasure = new UnitMeasure(UnitMeasureID);
                }
                return _UnitMeasure;
            }
            protected set
            {
                _UnitMeasure = value;
            }
        }

        [DBField("BillItemID", SqlDbType.Int)]
        public virtual int BillItemID
        {
            get
            {
                return _BillItemID;
            }
            set
            {
                _BillItemID = value;
            }
        }

        [DBField("LineItemID", SqlDbType.Int, true)]
        public virtual int LineItemID
        {
            get
            {
                return _LineItemID;
            }
            set
            {
                // Assigning the same ID returns early, leaving dirty, cost and measure untouched;
                // within this class this setter is the only place that sets dirty.
                if (_LineItemID != value)
                {
                    dirty = true;
                }
                else
                {
                    return;
                }
                _LineItemID = value;
                // Clears the cached LineItem so the next read builds one for the new ID.
                this._mLineLineItem = null;
                // A nonzero cost keeps the current cost and measure; for example, with UnitCost 0,
                // setting LineItemID to 7 copies UnitCost and UnitMeasureID from line item 7.
                if (UnitCost != 0)
                {
                    // exit if we already have a cost, measure
                }
                else
                {
                    UnitCost = LineItem.UnitCost;
                    UnitMeasureID = LineItem.UnitMeasureID;
                }
                // otherwise, set them from the lineitem
            }
        }


        // "Filtered" properties
        public virtual string Name
        {
            get
            {
                // Reads through the LineItem property, so the first access creates the catalog
                // line item.
                return LineItem.Name;
            }
        }

        public virtual Bill ParentBill
        {
            get
            {
                return this._ParentBill;
            }
            protected set
            {
                _ParentBill = value;
            }
        }

        [DBField("Status", SqlDbType.Int)]
        public virtual ObjectStatus Status
        {
            get
            {
                return _Status;
            }
            set
            {
                _Status = value;
            }
        }

        [DBField("BillID", SqlDbType.Int)]
        [System.ComponentModel.Browsable(false)]
        public virtual int BillID
        {
            get
            {
                return _BillID;
            }
            set
            {
                _BillID = value;
            }
        }

        [DBField("Qty", SqlDbType.Decimal)]
        public virtual decimal Qty
        {
            get
            {
                return _Qty;
            }
            set
            {
                _Qty = value;
            }
        }

        [DBField("UnitCost", SqlDbType.Decimal)]
        public virtual decimal UnitCost
        {
            get
            {
                return _UnitCost;
            }
            set
            {
                _UnitCost = value;
            }
        }

        // Explicit interface member that reads and writes UnitMeasureID.
        int IBillItem.MesaureUnitID
        {
            get
            {
                return UnitMeasureID;
            }
            set
            {
                UnitMeasureID = value;
            }
        }

        [DBField("CreateDate", SqlDbType.DateTime)]
        public virtual DateTime CreateDate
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

        [DBField("CreateByID", SqlDbType.Int)]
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

        [DBField("Amount", SqlDbType.Int)]
        public virtual decimal Amount
        {
            get
            {
                // Recomputed on every read and stored back into _Amount, so an amount loaded by
                // Fill is replaced on the next read; for example, Qty 2.5 and UnitCost 4 give 10.
                _Amount = Qty * UnitCost;
                return (Qty * UnitCost);
            }
            protected set
            {
                _Amount = value;
            }
        }

        [DBField("WareHouseID", SqlDbType.Int,true)]
        [System.ComponentModel.Browsable(false)]
        public virtual int WareHouseID
        {
            get
            {
                return _WareHouseID;
            }
            set
            {
                _WareHouseID = value;
            }
        }

        #endregion


        #region Filtered Items (GRIN)

        #region Line Item

        public virtual Dramelio.Catalog.LineItem LineItem
        {
            get
            {
                // Created from LineItemID on first access and cached until the LineItemID setter
                // clears it.
                if (this._mLineLineItem == null)
                {
                    this._mLineLineItem = new Dramelio.Catalog.LineItem(this.LineItemID, true);
                }
                return this._mLineLineItem;
            }
        }

        #endregion

        #endregion

        #region Save & Load																-------------------------------

        protected internal virtual int Save()
        {
            // Delegates with a null connection.
            return Save(null);
        }

        protected internal virtual int Save(DataCon dcon)
        {
            int res = 0;
            // Returns 0 without touching the database when the object is not dirty.
            if (!dirty)
            {
                return res;
            }
            // Save the billitem
            int saved = base.Save(dcon);
            // The transaction record is written only when the base save returns a positive result;
            // its fields are reassigned on each save so it follows the item's current values.
            if (saved > 0)
            {
                // If the billitem saved, save an appropriate LineItemTransaction record too
                LineItemTxn.LineItemID = LineItemID;
                LineItemTxn.BillItemID = BillItemID;
                // The transaction keeps quantity as an int, so a decimal Qty is converted through
                // ConversionExtension.ToInt.
                LineItemTxn.ImportQty = ConversionExtension.ToInt(Qty);
                LineItemTxn.WarehouseID = WareHouseID;
                LineItemTxn.UnitMeasureID = UnitMeasureID;
                // Passes the same connection so the item and its transaction use one connection.
                LineItemTxn.Save(dcon);
            }
            return saved;
        }

        protected internal virtual void Fill(IDataReader reader)
        {
            // Expects columns in a fixed order from 0 BillItemID to 11 Description; nullable
            // columns are tested by name but read by ordinal, so names and positions must agree.
            BillItemID = reader.GetInt32(0);
            BillID = reader.GetInt32(1);
            if (!(((IDataRecord)reader)["LineItemID"] is DBNull))
            {
                // Writes the field directly, bypassing the setter, so loading neither sets dirty
                // nor copies cost and measure from the catalog line item.
                _LineItemID = reader.GetInt32(2);
            }


            Qty = reader.GetDecimal(3);

            UnitCost = reader.GetDecimal(4);

            if (!(((IDataRecord)reader)["UnitMeasureID"] is DBNull))
            {
                UnitMeasureID = reader.GetInt32(5);
            }

            if (!(((IDataRecord)reader)["WareHouseID"] is DBNull))
            {
                WareHouseID = reader.GetInt32(6);
            }

            CreateDate = reader.GetDateTime(7);
            CreateByID = reader.GetInt32(8);
            // Stores the loaded amount in the field, though the Amount getter recomputes it from
            // Qty and UnitCost.
            this._Amount = reader.GetDecimal(9);
            // The raw value is converted with ConversionExtension.ToInt before the cast to
            // ObjectStatus.
            Status = (ObjectStatus)ConversionExtension.ToInt(reader.GetValue(10));
            if (!reader.IsDBNull(11))
            {
                Description = reader.GetString(11);
            }
            // Marks the loaded object clean so a following Save writes nothing until LineItemID
            // changes.
            base.MarkClean();
        }
        #endregion
    }
}
