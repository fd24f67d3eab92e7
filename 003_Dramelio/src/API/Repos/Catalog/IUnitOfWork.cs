/*
 * Declares commit, rollback and a Perform call that takes an action over an untyped object.
 */
using Dramelio.Catalog;
using Dramelio.Companies;
using Dramelio.Infrastructure;

namespace Dramelio.API.Repos.Catalog
{
    public interface IUnitOfWork
    {
        void Commit();
        void RollBack();
        void Perform(System.Action<object> action );
    }
}
