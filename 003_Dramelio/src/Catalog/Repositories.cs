/*
 * Extends the generic repositories with an inventory balance lookup scoped by item, company and
 * warehouse, and with a query over station-item links.
 */
using System.Linq;
using Dramelio.Infrastructure;

namespace Dramelio.Catalog
{
    public interface ILineItemRepository : IRepository<LineItem>
    {
        decimal GetItemInventoryBalance(int itemId, int currentCompanyId, int wareHouseId);
    }

    public interface IStationRepsoitory : IRepository<Station>
    {
        IQueryable<LineItemStation> QueryItems();
    }
}
