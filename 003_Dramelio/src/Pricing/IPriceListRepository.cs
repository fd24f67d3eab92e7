/*
 * Price list repository that adds GetPrice, whose argument order differs from
 * IPriceListService.GetPrice.
 */
using Dramelio.Infrastructure;
using System;

namespace Dramelio.Pricing
{
    public interface IPriceListRepository : IRepository<PriceList>
    {
        decimal GetPrice(int clientID, int itemID, int subItemID, DateTime priceDate, DateTime priceTime,int qty, int priceListID);
    }
}
