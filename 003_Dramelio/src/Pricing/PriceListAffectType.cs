/*
 * When a price list applies: Daily 0 or CustomDaysOfweek 2; the value 1 is unused.
 */
namespace Dramelio.Pricing
{
    public enum PriceListAffectType
    {
        Daily = 0,
        CustomDaysOfweek = 2
    }
}
