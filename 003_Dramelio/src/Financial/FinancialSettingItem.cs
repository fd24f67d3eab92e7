/*
 * Holds the configured charge lines of a totals block and turns them into printable totals for a
 * case. FinancialSettingCollection.Load reads the settings for one ApplyTo in SortOrder. GetAmount
 * works out each line's amount from the case, and GetTotals lists each line with its amount, then
 * closes with a Net Total. The type filters return a new collection of the matching settings.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Catalog;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Templates;

namespace Dramelio.Financial
{
    /// <summary>
    /// A charge line of the totals (tax, service, discount...): a fixed amount, a percentage of the
    /// subtotal, or a percentage of the items of one type.
    /// </summary>
    [Serializable]
    [XmlRoot("FinancialSettings")]
    [DBTable("FinancialSettings", new string[] { "FinancialSettingID" }, "FinancialSettingID", "FillPricekey", true)]
    public class FinancialSettingItem : TORVARABase, IFinancialSettingItem
    {
        [DBField("FinancialSettingID", SqlDbType.Int, false, false)]
        public virtual int FinancialSettingID { get; set; }

        [DBField("SourceValueItemType", SqlDbType.Int, false, false)]
        public virtual LineItemType SourceValueItemType { get; set; }

        [DBField("ValueType", SqlDbType.Int, false, false)]
        public virtual SettingValueType ValueType { get; set; }

        [DBField("DisplayName", SqlDbType.VarChar, false, false)]
        public virtual string DisplayName { get; set; }

        [DBField("ApplyTo", SqlDbType.Int, false, false)]
        public virtual SettingApplyType ApplyTo { get; set; }

        [DBField("Value", SqlDbType.Decimal, false, false)]
        public virtual decimal Value { get; set; }

        [DBField("TaxCode", SqlDbType.VarChar, true, false)]
        public virtual string TaxCode { get; set; }

        [DBField("TaxAgencyID", SqlDbType.Int, true, false)]
        public virtual int TaxAgencyID { get; set; }

        [DBField("SortOrder", SqlDbType.Int, false, false)]
        public virtual int SortOrder { get; set; }

        [DBField("ItemType", SqlDbType.Int, false, false)]
        public virtual LineItemType ItemType { get; set; }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }

        /// <summary>
        /// The amount of this line for a case, or -1 for a value type it cannot compute.
        /// </summary>
        internal decimal GetAmount(IJobCase job)
        {
            // Percentages are whole numbers. A Value of 8 on a subtotal of 250 gives 8 × 250 / 100
            // = 20. With OtherItemPrecentage, the base is instead the case's total of items of
            // SourceValueItemType.
            switch (ValueType)
            {
                case SettingValueType.Fixed: return Value;
                case SettingValueType.SubTotalPrecentage: return (Value * job.SubTotal) / 100;
                case SettingValueType.OtherItemPrecentage: return (Value * job.Items.GetTotalByType(SourceValueItemType)) / 100;
            }
            // GetTotals takes -1 as the signal to skip the line.
            return -1;
        }
    }

    [Serializable]
    public class FinancialSettingCollection : List<FinancialSettingItem>, IFinancialSettings
    {
        public virtual void Load(SettingApplyType applyTo)
        {
            // Appends to the collection, so loading twice lists each setting twice.
            using (IDataReader reader = DbTools.ExecuteReader("Select * from FinancialSettings where Applyto=" + (int)applyTo + " Order By SortOrder", null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    FinancialSettingItem item = new FinancialSettingItem();
                    item.Fill(reader);
                    Add(item);
                }
        }

        public virtual IFinancialSettings GetITemsByType(LineItemType type)
        {
            FinancialSettingCollection filtered = new FinancialSettingCollection();
            // Matching settings are passed through Clone into a new collection; the collection
            // this is called on is not changed.
            filtered.AddRange(FindAll(i => i.ItemType == type).ConvertAll(i => (FinancialSettingItem)i.Clone()));
            return filtered;
        }

        public virtual IFinancialSettings GetSalesTaxesItems()
        {
            return GetITemsByType(LineItemType.SalesTaxItem);
        }

        public virtual IFinancialSettings GetTaxesItems()
        {
            return GetITemsByType(LineItemType.TaxesItem);
        }

        /// <summary>
        /// One line per setting, then the extra items, then "Net Total". Tax and subtotal settings
        /// print zero and add nothing; the net starts from the case subtotal.
        /// </summary>
        public virtual List<ItemObject> GetTotals(IJobCase job, FinancialSettingCollection AddItems)
        {
            List<ItemObject> arr = new List<ItemObject>();
            // Example: a subtotal of 100, a fixed service line of 5 and an 8% sales tax line give
            // rows of 05.00 and 00.00 and a Net Total of 105.00.
            decimal net = job.SubTotal;
            foreach (FinancialSettingItem item in this)
            {
                decimal res = item.GetAmount(job);
                // Settings whose value type GetAmount does not handle are left off the list
                // entirely and add nothing to the net.
                if (res == -1) continue;
                if (item.ItemType == LineItemType.SalesTaxItem || item.ItemType == LineItemType.SubTotalItem) res = 0;
                net += res;
                // The format pads to at least two integer digits and two decimals: 5 prints as
                // 05.00, and 1234.5 as 1234.50.
                arr.Add(new ItemObject(item.DisplayName, res.ToString("00.00"), (int)item.ItemType));
            }
            if (Count == 0) net = job.SubTotal;
            // Extra items are added to the net in full; unlike the settings above, none of them is
            // zeroed by its type.
            if (AddItems != null)
                foreach (FinancialSettingItem item in AddItems)
                {
                    decimal res = item.GetAmount(job);
                    if (res == -1) continue;
                    net += res;
                    arr.Add(new ItemObject(item.DisplayName, res.ToString("00.00"), (int)item.ItemType));
                }
            arr.Add(new ItemObject("Net Total", net.ToString("00.00"), (int)LineItemType.NetTotalItem));
            return arr;
        }
    }
}
