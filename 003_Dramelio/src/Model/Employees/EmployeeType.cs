/*
 * Employee categories valued 0 to 4; SystemUser is 0, the default.
 */
using Dramelio.Financial.Accounts;
using Dramelio.Data;
using Dramelio.Interfaces;
using Dramelio.Exceptions;

namespace Dramelio.Model.Employees
{
   public enum EmployeeType
    {
        SystemUser = 0,
        Translation = 1,
        H1 = 2,
        Field =3,
        Unspesified =4
    }
}
