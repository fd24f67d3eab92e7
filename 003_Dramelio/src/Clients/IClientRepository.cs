/*
 * A client repository that adds a queryable source of ClientUser records.
 */
using System.Linq;
using Dramelio.Infrastructure;

namespace Dramelio.Clients
{
    public interface IClientRepository : IRepository<Client>
    {
        IQueryable<ClientUser> QueryUsers();
    }
}
