/*
 * Weekday codes run from Sunday at 0 to Saturday at 6, with All at -1 and AnyDay at 7 as separate
 * catch-alls. The second enum lists the object kinds a schedule applies to.
 */
namespace Dramelio.Common.Scheduler
{
    public enum WeekDayType
    {
        SunDay = 0,
        Monday = 1,
        Tuesday = 2,
        Wednesday = 3,
        Thursday = 4,
        Friday = 5,
        Saturday = 6,
        All = -1,
        AnyDay = 7, None = 8, NotSpecified = 9
    }

    public enum ScdObjectType
    {
        Unspesified = 0,
        MinCharge = 1,
        PriceList = 2,
        Commission = 3
    }
}
