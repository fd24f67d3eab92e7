/*
 * Employee service: fetch by ID, update, authenticate by numeric bar code or by user name and
 * password, and clock in, clock out or pay by employee ID.
 */
using Dramelio.Data;
using Dramelio.Interfaces;
using Dramelio.Model.Employees.Commissions;
using Dramelio.Order;
using Dramelio.Order.Expenses;

namespace Dramelio.Model.Employees
{
    public interface IEmployeeService
    {
        Employee Get(int id);
        void Authnicate(int barCode);
        void Authnicate(string userName, string password);
        void ClockIn(int id);
        void ClockOut(int id);
        void MakePaymnet(int id, decimal value);
        Employee Update(Employee id);
        Employee GetSystemUser();
    }
}
