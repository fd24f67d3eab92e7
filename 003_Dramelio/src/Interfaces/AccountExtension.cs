/*
 * Extension for Account that posts a signed adjustment through Accountant using the account's
 * AccountID.
 */
using Dramelio.Financial.Accounts;
using System.Linq.Expressions;

namespace Dramelio.Interfaces
{
    public static class AccountExtension
    {
        public static void AdjustAccount(this Account sender, decimal AdjustmentAmount)
        {
            Accountant.AdjustAccount(sender.AccountID, AdjustmentAmount);
        }

    }
}
