/*
 * Calculation methods. Factor and percentage alias Precentage (3), and Amount, Dollar_Amount and
 * value alias Fixed (2), but Percent is a separate value, 6.
 */
namespace Dramelio.Inventory
{
    public enum CalculationType
    {
        Add = 0,
        Subtract = 1,
        Fixed = 2,
        Precentage = 3,
        Divided = 4,
        Dynamically = 5,
        Factor = Precentage, percentage = Precentage, Amount = Fixed, Dollar_Amount = Fixed, value = Fixed,
        Percent = 6
    }
}
