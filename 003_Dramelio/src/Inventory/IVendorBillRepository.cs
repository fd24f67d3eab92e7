/*
 * Bill repository that also exposes bill items as an IQueryable.
 */
using Dramelio.Infrastructure;
using System.Linq;

namespace Dramelio.Inventory
{
    public interface IVendorBillRepository : IRepository<Bill>
    {
        IQueryable<BillItem> QueryItems();
    }
}
