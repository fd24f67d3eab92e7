/*
 * Kinds of bank account, stored as the integers 0, 1 and 2.
 */
namespace Dramelio.Financial.Accounts
{
    public enum BankAccountType
    {
         Checking=0,
         Saving=1,
         MoneyMarket=2
    }
}
