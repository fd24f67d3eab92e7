/*
 * Unit measure repository that adds a lookup of the default measure's int ID.
 */
using Dramelio.Infrastructure;

namespace Dramelio.Inventory
{
    public interface IUnitMeasureRepository : IRepository<UnitMeasure>
    {
        int GetDefaultMeauserID();
    }

   
}
