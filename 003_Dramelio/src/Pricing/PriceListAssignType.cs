namespace Dramelio.Pricing
{
    /// <summary>
    /// DefaultPriceList is zero, so it is the default of an unassigned field of this type.
    /// </summary>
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
        Delivery = 8

    }
}
