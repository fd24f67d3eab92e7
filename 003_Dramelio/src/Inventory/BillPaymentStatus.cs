/*
 * Bill payment state: Unpaid 0, Partialy 1, Paid 2.
 */
namespace Dramelio.Inventory
{
    public enum BillPaymentStatus
    {
        Unpaid = 0,
        Partialy = 1,
        Paid = 2
    }
}
