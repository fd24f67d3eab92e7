/*
 * Contracts for company links. The service's CreateLink takes type then id, while the repository's
 * takes id then type, so the arguments swap places when passing between them.
 */
using Dramelio.Common;
using Dramelio.Common.Caching;
using Dramelio.Infrastructure;

namespace Dramelio.Companies
{
    public interface ICompanyService
    {
        void CreateLink(CompanyObjectType type, int objectId);
    }

    public interface ICompanyRepository : IRepository<Company>
    {
        void AddAccount(int currentCompanyId, int accountId);
        void CreateLink(int objectId, CompanyObjectType type);
    }
}
