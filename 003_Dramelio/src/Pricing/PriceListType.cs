/*
 * Price list kinds, valued 0 to 6, with Normal first.
 */
namespace Dramelio.Pricing
{
    public enum PriceListType
    {
        Normal = 0,
        NormalDefault = 1,
        Delivery = 2,
        Lunch = 3,
        BreakFast = 4,
        AfterHour = 5,
        HappyHour = 6
    }
}
