/*
 * Error codes for failed logins, numbered from 5000001 upward.
 */
namespace Dramelio.Exceptions
{
    public enum InvalidLoginType
    {
        NoUserLoggedIn = 5000001,
        InvalidLoginCredintail = 5000002,
        InactiveEmployee = 5000003,
        InvalidCompanyID = 5000004,
    }
}
