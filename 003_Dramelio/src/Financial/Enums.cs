/*
 * Agency kinds, where PayrollAgency aliases Payroll, plus one archive summary kind, Total.
 */
namespace Dramelio.Financial
{
    public enum AgencyType
    {
        NotSet=0,
        Payroll=1,
        Taxes =2,
        Financial = 3,
        PayrollAgency = Payroll, atVendor = 4
    }
    
    public enum ArchiveSummeryType
    {
        Total = 0
    }
}
