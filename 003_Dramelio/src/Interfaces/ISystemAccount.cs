/*
 * System account with a DefaultAccountType role, a linked other account and a name, plus read-only
 * AccountID and Balance.
 */
using Dramelio.Financial.Accounts;

namespace Dramelio.Interfaces
{
    public interface ISystemAccount : IBaseAccount
    {
        DefaultAccountType SysAccountType { get; set; }
        int OtherAccountID { get; set; }
        string OtherAccountName { get; }
        string Name { get; set; }
        int AccountID { get; }
        decimal Balance { get; }
    }
}
