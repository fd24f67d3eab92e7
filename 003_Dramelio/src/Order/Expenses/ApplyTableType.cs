/*
 * Table types an expense applies to. All is -1, below every real type, and ApplyToSpecficGroups is
 * 9.
 */
namespace Dramelio.Order.Expenses
{
    public enum ApplyTableType
    {
       
        DinnerInHouse = 0,
        Bar = 1,
        ToGo = 2,
        DinnerOutHouse = 3,
        Unspesified =4,
        Delivery =5,
        Custom1 =6,
        Custom2 =7,
        Custom3 =8,
        All = -1,
        ApplyToSpecficGroups = 9
            
    }
}
