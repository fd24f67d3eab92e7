/*
 * Link between a case and an employee, by their two IDs.
 */
namespace Dramelio.Interfaces
{
    public interface ICaseEmployee
    {
        int CaseID { get; set; }
        int EmployeeID { get; set; }
    }
}
