/*
 * Bill expense line kinds with fixed, non-consecutive values, e.g. SubTotal 4 and NetTotal 13; the
 * last three are 19 to 21.
 */
namespace Dramelio.Inventory
{
    public enum BillExpenseItemType
    {
        SalesTax = 1,
        SubTotal = 4,
        Discount = 6,
        ServiceCharge = 8,
        Tax = 9,
        Tip = 10,
        NetTotal = 13,
        DeliveryCharge = 15,
        Custom1 = 16,
        Custom2 = 17,
        Custom3 = 18,
        CASH_DISCOUNT = 19, FINANCE_CHARGE = 20, ITEM_ADJUSTMENT = 21
    }
}
