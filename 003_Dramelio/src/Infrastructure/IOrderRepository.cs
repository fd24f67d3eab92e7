/*
 * Order repository that adds an int-returning CreateNewOrder for a table.
 */
using Dramelio.POS.Tables;

namespace Dramelio.Infrastructure
{
    public interface IOrderRepository : IRepository<POSOrder>
    {
        int CreateNewOrder(int GuestCount, int TableID, int PriceListID, TableType tbType, int ClientID);
    }
}
