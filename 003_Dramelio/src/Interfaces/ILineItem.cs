/*
 * Catalog item contract: type, name, code, price, cost, unit measure, status and default sub-item,
 * plus account and user-defined field members.
 */
using System;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Data;

namespace Dramelio.Interfaces
{
    public interface ILineItem : IBaseAccount, IUDF
    {
        LineItemType Type { get; set; }
        string Name { get; set; }
        string Code { get; set; }
        int ID { get; }
        decimal BasePrice { get; set; }
        decimal UnitCost { get; set; }
        /// <summary>
        /// Children, HasChildren and IsChild are read-only, so the hierarchy is not edited through
        /// these properties.
        /// </summary>
        ItemsCollection Children { get; }
        bool HasChildren { get; }
        bool IsChild { get; }
        int CostAccountID { get; set; }
        int UnitMeasureID { get; set; }
        ObjectStatus Status { get; set; }
        int DefaultSubItemID { get; set; }
    }
}
