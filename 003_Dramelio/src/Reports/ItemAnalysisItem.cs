using System;

namespace Dramelio.Reports
{
    /// <summary>
    /// One row of an item analysis (sales, balance, imports): a name and the figures the
    /// reports read from the sales and balance views. Quantities that come back as text
    /// (ImportedQty, ReorderQty, UnitMeasureID) are held as text.
    /// </summary>
    [Serializable]
    public class ItemAnalysisItem
    {
        public ItemAnalysisItem(string itemName)
        {
            ItemName = itemName;
        }

        public string ItemName { get; set; }
        public int ItemID { get; set; }
        public int CategoryID { get; set; }
        public int EmployeeID { get; set; }
        public int OrderHour { get; set; }
        public decimal Value { get; set; }
        public decimal SalesQty { get; set; }
        public decimal OnHandQty { get; set; }
        public string ImportedQty { get; set; }
        public string ReorderQty { get; set; }
        public string UnitMeasureID { get; set; }
        public string Description { get; set; }
        public int Adjustment { get; set; }
    }
}
