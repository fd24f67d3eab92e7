/*
 * Pay periods, with Unspecified 0; By7Days is 3, while By6Days to By3Days run 5 to 8.
 */
namespace Dramelio.Model.Employees
{
    public enum EmployeePaymentType
    {
        Unspecified = 0,
        Hourly =1,
        Daily = 2,
        By7Days = 3,
        Monthly = 4,
        By6Days = 5,
        By5Days = 6,
        By4Days = 7,
        By3Days = 8
    }
}
