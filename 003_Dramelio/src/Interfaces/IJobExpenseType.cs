/*
 * Expense type definition: tax agency, factor, item type, calculation base and method from the
 * Inventory enums, and sort order.
 */
using Dramelio.Catalog;
using Dramelio.Inventory;

namespace Dramelio.Interfaces
{
    public interface IJobExpenseType : IBusinessObject
    {
        int CaseExpenseTypeID { get; set; }
        int TaxAgencyID { get; set; }
        decimal Factor { get; set; }
        CaseExpenseItemType ItemType { get; set; }
        string Title { get; set; }
        CalculationFromType ExpenseCalcFrom { get; set; }
        CalculationType ExpenseCalcType { get; set; }
        int SortOrder { get; set; }
    }
}
