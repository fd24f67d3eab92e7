namespace Dramelio.Catalog
{
    /// <summary>
    /// Values 1, 4, 6, 8, 9 and 13 are shared with CaseExpenseItemType for the matching kinds.
    /// </summary>
    public enum LineItemType
    {
        ServiceItem = 0,
        SalesTaxItem = 1,
        InventoryItem = 2,
        NonInventoryItem = 3,
        SubTotalItem = 4,
        Payment = 5,
        Discount = 6,
        Other = 7,
        ServiceChargeItem = 8,
        TaxesItem = 9,
        TipCash = 10,
        TipCredit = 11,
        ItemKit = 12,
        NetTotalItem = 13,
        Unspesified = 14
    }
}
