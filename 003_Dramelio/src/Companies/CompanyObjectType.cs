/*
 * Kinds of object a company can be linked to, as passed to both CreateLink methods. Unspesified is
 * -1, so the default 0 means Account.
 */
namespace Dramelio.Companies
{
    public enum CompanyObjectType
    {
        Account = 0,
        Station =1,
        Warehouse = 2,
        Terms = 3,
        UDF = 4,
        PriceList = 5,
        SecuirtyRoles = 6,
        Payroll = 7,
        Reminders = 8,
        Tables = 9,
        GuestComment = 10,
        EmployeeCommission=11,
        CreditCard = 12,
        Reservation = 13,
        Tasks = 14,
        TaskGroup=15,
        ReportViews = 16,
        Unspesified =-1
    }
}
