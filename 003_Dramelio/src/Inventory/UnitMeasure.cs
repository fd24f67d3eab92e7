/*
 * Describes units of measure for items, groups of units that share a unit type, and the unit types
 * themselves, each mapped to its own table. UnitMeasure loads by ID, finds its type's name in the
 * cache, and reads from VendorBillItems the last unit cost paid for an item in this unit.
 * UnitMeasureGroup reads its row by a where clause and, on first use, lists every unit of its
 * type. Loading or filling a group again drops that list.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;

namespace Dramelio.Inventory
{
    /// <summary>
    /// A unit items are bought and counted in (bottle, case of 12...). BaseUnitCount is how many
    /// base units it holds.
    /// </summary>
    [Serializable]
    [XmlRoot("UnitsMeasure")]
    [DBTable("UnitsMeasure", new string[] { "MeasureID" }, "MeasureID", "FillPricekey", true)]
    public class UnitMeasure : TORVARABase
    {
        public UnitMeasure()
        {
            // Name starts empty rather than null, so ToString gives text for a new unit.
            Name = "";
        }

        public UnitMeasure(int MeasureID) : this()
        {
            // An ID of zero or less leaves a new, unsaved unit.
            if (MeasureID > 0) Load(MeasureID);
        }

        [DBField("MeasureID", SqlDbType.Int, false, false)]
        public virtual int MeasureID { get; protected set; }

        [DBField("Unit", SqlDbType.Int, false, false)]
        public virtual int Unit { get; set; }

        [DBField("BaseUnitCount", SqlDbType.Decimal, false, false)]
        public virtual decimal BaseUnitCount { get; set; }

        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual ObjectStatus Status { get; set; }

        [DBField("Name", SqlDbType.VarChar, false, false)]
        public virtual string Name { get; set; }

        [DBField("DefaultMeasure", SqlDbType.Bit, false, false)]
        public virtual bool DefaultMeasure { get; set; }

        [DBField("UnitMeasureTypeID", SqlDbType.Int, true, false)]
        public virtual int UnitMeasureTypeID { get; set; }

        /// <summary>
        /// The name of the unit's type, from the cached types; empty when it has none.
        /// </summary>
        public virtual string UnitMeaserTypeName
        {
            get
            {
                // When the types are not in the cache, the name is empty; nothing is read from the
                // database here.
                UnitMeaserTypeCollection types = Common.Caching.CacheStorage.GetItem<UnitMeaserTypeCollection>(Common.Caching.CacheItemStatusType.UOMTypes);
                // The first cached type with the same ID gives the name.
                UnitMeaserType type = types == null ? null : types.FirstOrDefault(t => t.UnitMeasureTypeID == UnitMeasureTypeID);
                return type == null ? "" : type.Name;
            }
        }

        /// <summary>
        /// The unit cost of the last bill line of an item in this unit, set by GetLastItemPrice.
        /// </summary>
        public virtual decimal LastItemPrice { get; protected set; }

        public virtual decimal GetLastItemPrice(int LineItemID)
        {
            // Only lines in this unit count, so a price recorded in another unit of the same item
            // is not converted by BaseUnitCount. The newest line by CreateDate wins, and its cost
            // is also kept in LastItemPrice.
            LastItemPrice = AConv.ToDecimal(DbTools.ExecuteScaller("Select Top 1 UnitCost from VendorBillItems Where LineItemID=@LineItemID and UnitMeasureID=@MeasureID Order By CreateDate Desc",
                new IDataParameter[] { new SqlParameter("LineItemID", LineItemID), new SqlParameter("MeasureID", MeasureID) }, DataCon.ConnectionString));
            return LastItemPrice;
        }

        public virtual bool Load(int MeasureID)
        {
            return LoadRow(Fill, null, "Select * from UnitsMeasure Where MeasureID=@MeasureID", new SqlParameter("MeasureID", MeasureID));
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }

        public virtual int Save()
        {
            return Save(null);
        }

        public virtual void Delete()
        {
            Delete(null, "");
        }

        public override string ToString()
        {
            // Shows the unit's name wherever the object is turned into text, such as in lists.
            return Name;
        }
    }

    /// <summary>
    /// A group of units given to items or categories (relUnitMeasureGroup): the units of one
    /// unit type.
    /// </summary>
    [Serializable]
    [DBTable("UnitMeasureGroup", new string[] { "UnitMeasureGroupID" }, "UnitMeasureGroupID", "FillPricekey", true)]
    public class UnitMeasureGroup : TORVARABase
    {
        // Cached units of the group's type; null means not read yet.
        List<UnitMeasure> _units;

        [DBField("UnitMeasureGroupID", SqlDbType.Int, false, false)]
        public virtual int UnitMeasureGroupID { get; protected set; }

        [DBField("Name", SqlDbType.VarChar, false, false)]
        public virtual string Name { get; set; }

        [DBField("UnitMeasureTypeID", SqlDbType.Int, false, false)]
        public virtual int UnitMeasureTypeID { get; set; }

        public virtual List<UnitMeasure> UnitMeasures
        {
            get
            {
                if (_units == null)
                {
                    UnitMeasures units = new UnitMeasures();
                    // Units are picked by unit type, not by a link to this group, so two groups
                    // with the same type list the same units.
                    units.Load(" UnitMeasureTypeID=" + UnitMeasureTypeID);
                    _units = units;
                }
                return _units;
            }
        }

        public override bool Load(string stWhere)
        {
            // Cleared before the read, so even a load that finds no row keeps no units of the old
            // group.
            _units = null;
            // The where clause goes into the query whole, and only the first matching row is used.
            using (IDataReader reader = DbTools.ExecuteReader("Select * from UnitMeasureGroup Where " + stWhere, null, DataCon.ConnectionString))
                if (reader.Read())
                {
                    Fill(reader);
                    return true;
                }
            return false;
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            // Filling from another row may change the unit type, so the cached units are dropped
            // and read again for the new type.
            _units = null;
        }
    }

    /// <summary>
    /// A kind of unit (weight, volume, count...).
    /// </summary>
    [Serializable]
    [DBTable("UnitMeasureType", new string[] { "UnitMeasureTypeID" }, "UnitMeasureTypeID", "FillPricekey", true)]
    public class UnitMeaserType : TORVARABase
    {
        [DBField("UnitMeasureTypeID", SqlDbType.Int, false, false)]
        public virtual int UnitMeasureTypeID { get; protected set; }

        [DBField("Name", SqlDbType.VarChar, false, false)]
        public virtual string Name { get; set; }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }
    }
}
