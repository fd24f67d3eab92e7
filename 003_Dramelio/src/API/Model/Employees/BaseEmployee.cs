/*
 * Holds only an employee's numeric ID as a settable property.
 */
namespace Dramelio.API.Model.Employees
{
    public class BaseEmployee
    {
        public int EmployeeID { get; set; }
    }
}
