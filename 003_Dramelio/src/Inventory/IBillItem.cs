/*
 * Vendor bill line contract: links to its bill and line item by ID, with quantity, unit cost, unit
 * measure, warehouse and status.
 */
using Dramelio.Catalog;
using Dramelio.Common;
using System;

namespace Dramelio.Inventory
{
    public interface IBillItem
    {
        int BillItemID { get; set; }
        int LineItemID { get; set; }
        Bill ParentBill { get; }
        int BillID { get; set; }
        LineItem LineItem { get; }
        decimal Qty { get; set; }
        decimal UnitCost { get; set; }
        int MesaureUnitID { get; set; }
        UnitMeasure UnitMeasure { get; }
        string Name { get; }
        ObjectStatus Status { get; set; }
        DateTime CreateDate { get; set; }
        int CreateByID { get; set; }
        int WareHouseID { get; set; }
        /// <summary>
        /// Amount, Name and the object references have only getters, while the IDs beside them can
        /// be set.
        /// </summary>
        decimal Amount { get; }
    }
}
