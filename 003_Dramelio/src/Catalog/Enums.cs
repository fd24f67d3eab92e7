namespace Dramelio.Catalog
{
    /// <summary>
    /// Numbers follow LineItemType where the names match. Values 15 to 18 extend past it.
    /// </summary>
    public enum CaseExpenseItemType
    {
        SalesTax = 1,
        SubTotal = 4,
        Discount = 6,
        ServiceCharge = 8,
        Tax = 9,
        NetTotal = 13,
        DeliveryCharge = 15,
        Custom1 = 16,
        Custom2 = 17,
        Custom3 = 18
    }

    public enum CategoryType
    {
        SalesItems = 0,
        BuyingItems = 1,
        Both = 2
    }

    public enum PrinterCodeType
    {
        Dec = 0,
        Hex = 1,
        Str = 2
    }

    /// <summary>
    /// The drawer values are the plain station values plus two.
    /// </summary>
    public enum StationType
    {
        Station = 0,
        MainStation = 1,
        DrawerStation = 2,
        DrawerMainStation = 3,
        RecieptsStation = 4
    }
}
