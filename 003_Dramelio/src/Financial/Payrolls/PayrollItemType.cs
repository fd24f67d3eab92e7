/*
 * Payroll item direction; ptAddition and ptDeduction alias Addition (2) and Deduction (1).
 */
namespace Dramelio.Financial.Payrolls
{
    public enum PayrollItemType
    {
        Notset = 0,
        Deduction = 1,
        Addition = 2,
        ptAddition = Addition, ptDeduction = Deduction
    }
}
