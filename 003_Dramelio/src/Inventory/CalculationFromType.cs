/*
 * Base that a calculation uses; Total is an alias of NetTotal, value 1.
 */
namespace Dramelio.Inventory
{
    public enum CalculationFromType
    {
        SubTotal = 0,
        NetTotal = 1,
        Item = 2,
        Total = NetTotal, Manually = 3, SpecificamountAxis = 4, Check_Connected = 5, InventoryProfit = 6
    }
}
