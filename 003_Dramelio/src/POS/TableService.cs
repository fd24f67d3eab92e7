/*
 * Table repository and service contracts. Both add a Delete that takes the table to remove and a
 * second table ID.
 */
using Dramelio.Clients;
using Dramelio.Common;
using Dramelio.Infrastructure;
using Dramelio.Infrastructure.Services;
using Dramelio.Interfaces;
using Dramelio.Invoices;
using Dramelio.Logging;
using Dramelio.Order;
using Dramelio.Order.Expenses;
using Dramelio.Order.OrderItems;
using Dramelio.POS.Tables;
using System.Linq.Expressions;

namespace Dramelio.POS
{
    public interface ITableRepository : IRepository<Table>
    {
        /// <summary>
        /// ITableRepository also inherits Delete(Table) from IRepository, so this int pair is an
        /// overload, not a replacement.
        /// </summary>
        void Delete(int tableId, int newTableId);
    }
   
    public interface ITableService 
    {
        Table GetTable(int id);
        Table Save(Table table);
        void Delete(int tableId, int newTableId);
    }
}
