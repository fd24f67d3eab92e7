/*
 * Pay period lengths for payroll, valued 0 to 4, with Custom last.
 */
namespace Dramelio.Financial.Payrolls
{
    public enum PayRollFrequencyType
    {
        Weekly = 0,
        BiWeekly = 1,
        SemiMonthly = 2,
        Monthly = 3,
        Custom = 4
    }
}
