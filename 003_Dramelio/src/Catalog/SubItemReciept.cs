/*
 * Maps one row of the SubItemsReciept table: a quantity of a line item, in a unit of measure,
 * attached to a parent sub-item. Each property is bound to a column through a DBField attribute,
 * and the base class reads and writes those columns. The constructor hooks Validate to the base
 * ValidateObject event, so rows with no unit of measure or no line item are rejected. ItemName and
 * UnitMeasureName look up their text by ID on first access and cache it.
 */
using System;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using System.Data.SqlClient;
using Dramelio.Data.Tools;
using System.Data;

namespace Dramelio.Catalog
{
    [Serializable]
    [XmlRoot("SubItemsReciept")]
    [DBTable("SubItemsReciept", new string[] { "SubItemRecieptID" }, "SubItemRecieptID", "FillPricekey")]
    public class SubItemReciept : TORVARABase
    {

        public SubItemReciept()
            : base()
        {
            this.ValidateObject += new Data.GaBase.ValidateEventHandler(Validate);
        }

        // The IDs are ints, so 0 stands for unset. Either one being 0 raises an Exception, and the
        // message names the field.
        protected internal virtual void Validate()
        {
            if (UnitMeasureID == 0)
                throw new Exception("UnitMeasure Cannot Be Null");
            if (LineItemID == 0)
                throw new Exception("ItemID cannot Be Null");

        }

        private string _ItemName;
        public virtual string ItemName
        {
            get
            {
                // Null means not looked up yet. Convert.ToString turns a missing name into an
                // empty string, and that empty string is cached too, so the query runs at most
                // once.
                if ((_ItemName) == null)
                {
                    // With an ID of 0 or below, nothing is queried and null is returned, so a
                    // later access will try again.
                    if (LineItemID > 0)
                    {
                        // The cached name is not refreshed if LineItemID changes after this first
                        // read.
                        _ItemName = Convert.ToString(DbTools.ExecuteScaller("select Name From LineItems Where ID=" + LineItemID, null, DataCon.ConnectionString));
                    }
                }
                return _ItemName;
            }

        }
        private string _UnitMeasureName;
        public virtual string UnitMeasureName
        {
            get
            {
                if ((_UnitMeasureName) == null)
                {
                    if (UnitMeasureID > 0)
                    {
                        // Same lazy, cached lookup as ItemName, keyed by UnitMeasureID.
                        _UnitMeasureName = Convert.ToString(DbTools.ExecuteScaller("select Name From UnitsMeasure Where MeasureID=" + UnitMeasureID, null, DataCon.ConnectionString));
                    }
                }
                return _UnitMeasureName;
            }

        }
        // Loads the row by its key and returns whatever the base Load reports.
        public virtual bool Load(int SubItemRecieptID)
        {
            return base.Load("SubItemRecieptID=" + SubItemRecieptID);
        }

        private decimal db;
        [DBField("Qty", SqlDbType.Decimal, false, false)]
        public virtual decimal Qty
        {
            get
            {
                return db;
            }
            set
            {
                db = value;
            }
        }

        private int dd;
        [DBField("SubItemRecieptID", SqlDbType.Int, false, false)]
        public virtual int SubItemRecieptID
        {
            get
            {
                return dd;
            }
            set
            {
                dd = value;
            }
        }

        private int de;
        [DBField("ParentSubItemID", SqlDbType.Int, false, false)]
        public virtual int ParentSubItemID
        {
            get
            {
                return de;
            }
            set
            {
                de = value;
            }
        }

        private int df;
        [DBField("LineItemID", SqlDbType.Int, false, false)]
        public virtual int LineItemID
        {
            get
            {
                return df;
            }
            set
            {
                df = value;
            }
        }

        private int dg;
        [DBField("UnitMeasureID", SqlDbType.Int, false, false)]
        public virtual int UnitMeasureID
        {
            get
            {
                return dg;
            }
            set
            {
                dg = value;
            }
        }

        // Passes the caller's CloseReader choice on to the base Fill. SubItemReciepts passes false
        // so its using block can keep reading rows.
        protected internal virtual void Fill(IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
        }

    }
}
