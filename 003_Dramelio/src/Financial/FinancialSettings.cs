/*
 * Contracts for configured financial line items such as taxes and charges. Each setting item
 * carries a value read through SettingValueType, a fixed amount or a percentage of the subtotal or
 * of another item's value. Each item also has a target invoice or case, an item type and a sort
 * order. IFinancialSettings loads a set for one SettingApplyType, filters it by item type, and
 * computes totals for a job.
 */
using System;
using System.Collections.Generic;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Interfaces;
using Dramelio.Templates;

namespace Dramelio.Financial
{
    public enum SettingValueType
    {
        Fixed = 0,
        SubTotalPrecentage = 1,
        OtherItemPrecentage = 2
    }

    public enum SettingApplyType
    {
        ToInvoice = 0,
        ToCase = 1
    }

    public interface IFinancialSettingItem
    {
        LineItemType SourceValueItemType { get; set; }
        int FinancialSettingID { get; set; }
        SettingValueType ValueType { get; set; }
        string DisplayName { get; set; }
        SettingApplyType ApplyTo { get; set; }
        decimal Value { get; set; }
        string TaxCode { get; set; }
        int TaxAgencyID { get; set; }
        int SortOrder { get; set; }
        LineItemType ItemType { get; set; }
    }

    public interface IFinancialSettings
    {
        /// <summary>
        /// The filters return IFinancialSettings, so their results can themselves be filtered again
        /// or totalled with GetTotals.
        /// </summary>
        IFinancialSettings GetTaxesItems();
        IFinancialSettings GetSalesTaxesItems();
        IFinancialSettings GetITemsByType(LineItemType type);
        List<ItemObject> GetTotals(IJobCase job, FinancialSettingCollection AddItems);
        void Load(SettingApplyType applyTo);
    }
}
