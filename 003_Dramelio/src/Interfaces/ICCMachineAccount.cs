/*
 * System account linked to a bank account by BankAccountID, with the bank name read-only.
 */
using Dramelio.Data.Tools;

namespace Dramelio.Interfaces
{
    public interface ICCMachineAccount : ISystemAccount, IBaseAccount, IGaBase
    {
        int BankAccountID { get; set; }
        string BankAccountName { get; }
    }
}
