/*
 * Price list assignment targets. Default and ForAllCustomers alias DefaultPriceList (0) and
 * Everyone (2), and the remaining names take new values 9 to 25.
 */
namespace Dramelio.Pricing
{
    public enum PriceListAssignType
    {
        DefaultPriceList = 0,
        Clients =1,
        Everyone = 2,
        Breakfast = 3,
        Lunch = 4,
        Dinner = 5,
        AfterDinner = 6,
        Togo = 7,
        Delivery = 8,
        Default = DefaultPriceList, ForAllCustomers = Everyone, Adults = 9, Children = 10, Kids = 11,
        AdditionalViewing = 12, CustomItem = 13, ExtraAutoInvoiceItem = 14, CostTable = 15, ForItemGroup = 16,
        ForMembers = 17, ForTransaction = 18, Regular = 19, TypeA = 20, TypeB = 21, TypeC = 22, TypeD = 23,
        TypeE = 24, Vendor = 25

    }
}
