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
        Custom3 = 18,
        ServiceChanrge = ServiceCharge, Delivery = DeliveryCharge, DiscountFrom = Discount, TaxGroup = SalesTax,
        Dollar = 19, Percentage = 20, Tip = 21, Comp = 22, OpenTotal = 23, LineItem = 24, Check_Included = 25,
        NonTax_Included = 26, SubTotal_Included_Negative = 27, CaseItemProduct = 28, CaseItemService = 29, FEE = 30,
        StatusReceived = 31, CourtFiling = 32, Faxation = 33, HourlyLabor = 34, MailPostage = 35, CopyFax = 36
    }

    /// <summary>
    /// The screens' other names for the menu that is sold (the order screen's Symbol, the menu editor's MenuItems)
    /// and for the items that are bought (the received bill's ITEM, the inventory lists) are the same categories.
    /// </summary>
    public enum CategoryType
    {
        SalesItems = 0,
        BuyingItems = 1,
        Both = 2,
        Drilldown = 3, Gift = 4, ITEM = BuyingItems, Inventory = BuyingItems, InventoryItems = BuyingItems, ItemInventoryAssemblyCategory = 8,
        MenuItems = SalesItems, Modifiers = 10, Order = BuyingItems, POS = SalesItems, Package = 13, Product = SalesItems, Symbol = SalesItems,
        Unknown = 16, Warehouse = BuyingItems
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
