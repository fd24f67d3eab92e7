namespace Dramelio.Inventory
{
    /// <summary>
    /// Item is the third base a calculation can start from, after SubTotal and NetTotal.
    /// </summary>
    public enum CalculationFromType
    {
        SubTotal = 0,
        NetTotal = 1,
        Item = 2
    }
}
