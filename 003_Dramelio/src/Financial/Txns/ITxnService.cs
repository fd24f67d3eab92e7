/*
 * Service contract for looking up system accounts by role or ID, reading balances, credits and
 * debits, and adjusting or saving accounts.
 */
using Dramelio.Financial.Accounts;
using Dramelio.Interfaces;
using System.Collections.Generic;

namespace Dramelio.Financial.Txns
{
    public interface ITxnService
    {
        List<ISystemAccount> GetAccountsSymmery();
        void AdjustAccount(int AccountID, decimal AdjustmentAmount);
        List<ISystemAccount> GetUnSynced();
        string GetParentAccountName(int AccountID);
        string GetAccountName(int AccountID);
        string GetAccountName(int AccountID, DocumentType actype);
        string GetAccountFullName(int AccountID);
        ISystemAccount GetDefaultSysAccount(DefaultAccountType type);
        ISystemAccount CreateNewSysAccount(DefaultAccountType type);
        DefaultAccountType GetSysAccountType(int AccountID);
        /// <summary>
        /// GetSysAccount has two forms: an int ID returns one IBaseAccount, and a
        /// DefaultAccountType returns a list. An int argument picks the first form and an enum
        /// argument picks the second.
        /// </summary>
        IBaseAccount GetSysAccount(int AccountID);
        decimal GetAccountBalance(int AccountID, bool ActualValue);
        decimal GetAccountBalance(int AccountID);
        /// <summary>
        /// Credit and debit totals are read per archive, keyed by ArchiveID as well as AccountID.
        /// </summary>
        decimal GetAccountCredit(int AccountID, int ArchiveID);
        decimal GetAccountDebit(int AccountID, int ArchiveID);
        List<ISystemAccount> GetSysAccount(DefaultAccountType type);
        void SaveAccount(IBaseAccount account);
        List<ISystemAccount> GetSysAccounts(DefaultAccountType type);
    }
}
