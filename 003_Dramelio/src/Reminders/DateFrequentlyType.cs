namespace Dramelio.Reminders
{
    /// <summary>
    /// Members before Yearly count from 0 through 4, value 5 is skipped, and the members after
    /// Yearly continue from 7.
    /// </summary>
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
        Once

    }
}
