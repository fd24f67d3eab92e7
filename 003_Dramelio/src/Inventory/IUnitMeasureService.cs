/*
 * Preferred unit measure for an item, as an ID, a name or an object.
 */
namespace Dramelio.Inventory
{
    public interface IUnitMeasureService
    {
        int GetPreferedUnitMeasreID(int itemID);
        string GetPreferedUnitMeasreName(int itemId);
        UnitMeasure GetPreferedUnitMeasre(int ItemID);
    }

 
}
