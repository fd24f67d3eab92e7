/*
 * Contract for price lookup and price list selection.
 */
using Dramelio.Pricing;
using System;
using System.Collections.Generic;

namespace Dramelio.Infrastructure.Services
{
    public interface IPriceListService
    {
        /// <summary>
        /// The arguments here are qty, then date and time. IPriceListRepository.GetPrice puts qty
        /// after the times, so match arguments by name when delegating.
        /// </summary>
        decimal GetPrice(int clientID, int itemID, int subItemID, int qty,DateTime priceDate,DateTime priceTime, int priceListID);
        List<PriceList> GetPriceListByType(PriceListAssignType[] types);
        PriceListItem[] GetItemsByCategory(IEnumerable<PriceListItem> items, int[] categoryIDs);
        int GetCurrentPriceListID();
        string GetCurrentPriceListName();
        PriceList GetDefaultPriceList();
        PriceList GetCurrentPriceList();
         List<PriceList> GetAll();
    }
}
