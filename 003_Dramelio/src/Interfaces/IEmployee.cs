/*
 * Employee contract: active flag, name, type, and three sync methods, each named for a target
 * system.
 */
using Dramelio.Model.Employees;

namespace Dramelio.Interfaces
{
    public interface IEmployee
    {
        bool IsActive { get; set; }
        string Name { get; set; }
        EmployeeType EmployeeType { get; set; }
        void SyncQB();
        void SyncSAP();
        void SyncMSAccounting();
    }
}
