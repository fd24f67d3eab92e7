/*
 * Case note kinds valued 0 to 5; General is 0.
 */
namespace Dramelio.Order
{
    public enum CaseNoteType
    {
        General = 0,
        Cancel = 1,
        Void = 2,
        Add = 3,
        Change = 4,
        System = 5
    }
}
