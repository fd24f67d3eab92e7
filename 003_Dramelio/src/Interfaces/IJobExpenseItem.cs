/*
 * Expense line on a case. It extends the expense type with case, invoice, value and
 * auto-calculation fields.
 */
using Dramelio.Catalog;
using Dramelio.Order.Expenses;

namespace Dramelio.Interfaces
{
    public interface IJobExpenseItem : IJobExpenseType
    {
        int CaseExpenseTypeID { get; set; }
        int CaseExpenseID { get; set; }
        int CaseID { get; set; }
        int InvoiceID { get; set; }
        decimal Value { get; set; }
        string Title { get; set; }
        IJobCase JobCase { get; }
        bool AutoCalc { get; set; }
        CaseExpenseItemType ItemType { get; set; }
        /// <summary>
        /// ProcessExpense receives both SubTotal and NetTotal, so an implementation can calculate
        /// from either base.
        /// </summary>
        void ProcessExpense(decimal SubTotal, decimal NetTotal);
    }
}
