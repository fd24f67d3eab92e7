
/*
 * Summary totals for one TableTypeID: payments, change, tips, taxes, guests and orders. Only Title
 * and TableTypeID have setters; the figures are read-only here.
 */
namespace Dramelio.Interfaces
{
    public interface IArchiveSummery
    {
        string Title { get; set; }
        decimal CashPayment { get; }
        decimal CCPayment { get; }
        decimal Change { get; }
        int GuestCount { get; }
        decimal NetTotal { get; }
        int OrderCounts { get; }
        decimal SubTotal { get; }
        decimal Taxes { get; }
        decimal TipCard { get; }
        decimal TipCash { get; }
        int TableTypeID { get; set; }

        void BuildReport();
    }
}
