/*
 * Classifies catalog line items, as returned by ILineItemService.GetItemType and used by financial
 * setting items. The default value 0 is ServiceItem, not Unspesified (14), so an unassigned field
 * reads as a service item.
 */
namespace Dramelio.Catalog
{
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
        Unspesified = 14,
        /// <summary>
        /// These aliases reuse values above, for example Tax is 1, Kit is 12, and Inventory and
        /// PurchaseItem are 2. Goods starts new codes at 15, and they run distinct up to
        /// Transaction at 34.
        /// </summary>
        Tax = SalesTaxItem, ServiceCharge = ServiceChargeItem, Deduction = Discount, AmountDue = NetTotalItem,
        Service = ServiceItem, NonInventory = NonInventoryItem, Kit = ItemKit, Inventory = InventoryItem,
        PurchaseItem = InventoryItem, Goods = 15, Item = 16, Product = 17, VendorProduct = 18, CaseItemProduct = 19,
        CaseItemService = 20, ProductExpense = 21, ProductOrder = 22, ServiceExpense = 23, ServiceOrder = 24,
        OtherExpense = 25, SubTaxe = 26, Bundle = 27, SetItem = 28, InventoryGroup = 29, FeeItem = 30, TaxGroup = 31,
        OtherKit = 32, CaseExpense = 33, Transaction = 34
    }
}
