/*
 * POS order service contract: create an order for a table, save it, read a table's status, list
 * open orders, and get the client for a table type.
 */
using Dramelio.Clients;
using Dramelio.Common;
using Dramelio.Infrastructure;
using Dramelio.Infrastructure.Services;
using Dramelio.Interfaces;
using Dramelio.Invoices;
using Dramelio.Logging;
using Dramelio.Model.Employees;
using Dramelio.Order;
using Dramelio.Order.Expenses;
using Dramelio.Order.OrderItems;
using Dramelio.POS.Tables;
using System.Collections.Generic;
using System.Linq.Expressions;

namespace Dramelio.POS
{
    public interface IOrderService
    {
        /// <summary>
        /// Unlike IOrderRepository.CreateNewOrder, this also takes an AddressBook for a new client
        /// and returns the POSOrder rather than an int.
        /// </summary>
        POSOrder CreateNewOrder(int guestCount, int tableID, int priceListID, TableType tbType, int clientID, AddressBook NewClientInfo);
        POSOrder Save(POSOrder order);
        CaseStatus GetTableStatus(int tableId);
        IEnumerable<POSOrder> GetOpenOrders(int? tableId);
        Client GetTableClient(TableType tableType);
    }

}
