/*
 * Contract for a line on a case: item identity, pricing, quantity, billing state and nested child
 * lines.
 */
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Order.OrderItems;
using System;

namespace Dramelio.Interfaces
{
    public interface ICaseItem 
    {
        LineItemType Type { get; }
        int ID { get; set; }
        int CaseID { get; }
        int CategoryID { get; }
        int CreatorID { get; }
        int GuestNumber { get; set; }
        /// <summary>
        /// BasePrice and Amount are read-only, while Quantity and ExtendedPrice can be set.
        /// </summary>
        decimal BasePrice { get; }
        string Name { get; }
        decimal Quantity { get; set; }
        decimal Amount { get; }
        /// <summary>
        /// Billed and BillCode are both settable, so billing state can be changed through this
        /// interface.
        /// </summary>
        bool Billed { get; set; }
        string BillCode { get; set; }
        string DisplayName { get; set; }
        ObjectStatus Status { get; set; }
        DateTime AddDate { get; set; }
        string Account { get; }
        string Description { get; }
        decimal ExtendedPrice { get; set; }
        int LineItemID { get; set; }
        string LineItemDesc { get; set; }
        string SubItemDesc { get; set; }
        /// <summary>
        /// Lines form a tree through Children and ParentID.
        /// </summary>
        CaseItemCollection Children { get; }
        int ParentID { get; set; }
        int SubItemID { get; set; }
    }
}
