/*
 * Fetches a client by id, and saves a client given only an id.
 */
using Dramelio.API.AppService.Catalog;

namespace Dramelio.Clients
{
    public interface IClientService
    {
        Client GetClient(int id);
        Client Save(int id);
    }
}
