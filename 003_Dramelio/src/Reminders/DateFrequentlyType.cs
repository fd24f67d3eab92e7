/*
 * Repeat intervals. Values run 0 to 4, skip 5, then go from Yearly 6 to Once 9; Years aliases
 * Yearly, while Year is a separate value, 10.
 */
namespace Dramelio.Reminders
{
    public enum DateFrequentlyType
    {
        
        Daily,
        Weekly,
        Biweekly,
        Monthly,
        Bimonthly,
        Yearly = 6,
        Biyearly,
        Custom,
        Once,
        Years = Yearly, Year = 10, HalfYear = 11, None = 12, NormalDate = 13, Other = 14, Final = 15,
        MySQLCronEntry = 16

    }
}
