/*
 * Reads, creates and caches the system's default ledger accounts, and answers account queries for
 * names, balances, debits, credits and descendants by building SQL text and running it through
 * DbTools or a DataCon. Every static account property goes through GetDefaultSysAccount, which
 * reads a static per-type cache filled by GetSysAccount. A type with no matching row is created
 * and saved on first request, so reading a property can write to the database. Rows are turned
 * into DrawerAccount, CCMachineAccount or SystemAccount by account type, and each fills itself
 * from the reader. The UpdateTxn helpers keep one line per account or variant in a JournalEntry or
 * Txn, and AdjustAccount posts a balanced two-line entry against the adjustment cash account.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Data;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Financial.Txns;
using Dramelio.Interfaces;
namespace Dramelio.Financial.Accounts
{
    public class Accountant
    {
        #region Cache
        /// <summary>
        /// Per-type cache shared by all callers and filled only by GetSysAccount(type, dcon). Once
        /// a type is stored, its list is returned as is, and nothing in this class removes entries,
        /// so later changes to DefaultAccounts are not seen through the cache while the process
        /// runs.
        /// </summary>
        private static Dictionary<DefaultAccountType, List<ISystemAccount>> _cachedAccounts =null;
        private static Dictionary<DefaultAccountType, AccountCollection> _cachedAccountCols = null;
        #endregion
        #region System Accounts
        /// <summary>
        /// Each of these properties resolves one DefaultAccountType through GetDefaultSysAccount,
        /// so after the first read it costs a dictionary lookup. The first read of a type runs
        /// queries and, if no matching account exists, saves a new one.
        /// </summary>
        public static ISystemAccount accIncome
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.Income);
            }
        }
        public static ISystemAccount accCostOfGoods
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.CostOfGoods);
            }
        }
        public static ISystemAccount accAdjustmentCC
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.AdjustmentCC);
            }
        }
        public static ISystemAccount accAdjustmentCash
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.AdjustmentCash);
            }
        }
        /// <summary>
        /// Reads DefaultAccountType.AdjustmentCashAccount, a different member from the
        /// AdjustmentCash read by accAdjustmentCash, so the two properties can return different
        /// accounts; AdjustAccount posts against accAdjustmentCash.
        /// </summary>
        public static ISystemAccount accAdjCash
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.AdjustmentCashAccount);
            }
        }
        public static ISystemAccount accGeneralExpense
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.GeneralExpense);
            }
        }
        public static ISystemAccount accGiftCards
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.GiftCards);
            }
        }
        public static ISystemAccount accEmployeeExpense
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.EmployeeExpense);
            }
        }
        public static ISystemAccount accVendorExpense
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.VendorExpense);
            }
        }
        public static ISystemAccount accUndepositedFundAcc
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.UndepositedFundAccount);
            }
        }
        public static ISystemAccount accInventoryAssets
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.InventoryAssets);
            }
        }
        public static ISystemAccount accPayrollLiablitlites
        {
            get
            {
                return GetDefaultSysAccount(DefaultAccountType.PayrollLiablitlites);
            }
        }
        #endregion
        #region Static Methods        

        /// <summary>
        /// Builds one account object per summary row, choosing the concrete class from the row's
        /// EnumValue column so each class fills its own fields. It returns an empty collection when
        /// no row matches and does not touch the cache used by the properties above.
        /// </summary>
        public static AccountCollection GetAccountsSymmery()
        {
            AccountCollection Accounts = new AccountCollection();
            // The ShowSum filter is appended as raw text, so the stored summary query must end
            // where a Where clause can follow directly.
            using (IDataReader reader = DbTools.ExecuteReader(Sqls.GetIt(SQPE.AccountSummary)
                + " Where DEf.ShowSum=1 "
                , null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    ISystemAccount bAccount = null;
                    // The EnumValue column decides the concrete class. The cast is not checked, so
                    // any value other than the drawer and credit-card-machine members takes the
                    // default branch.
                    DefaultAccountType sysAccountType = (DefaultAccountType)AConv.ToInt(reader["EnumValue"]);
                    switch (sysAccountType)
                    {
                        case DefaultAccountType.DrawerAccount:
                            bAccount = new DrawerAccount();
                            ((DrawerAccount)bAccount).Fill(reader);
                            break;
                        case DefaultAccountType.CCMachineAccount:
                            bAccount = new CCMachineAccount();
                            ((CCMachineAccount)bAccount).Fill(reader);
                            break;
                        default:
                            bAccount = new SystemAccount();
                            ((SystemAccount)bAccount).Fill(reader);
                            break;
                    }
                    Accounts.Add(bAccount);
                }
            }
            return Accounts;
        }
        /// <summary>
        /// Posts a two-line journal entry that moves AdjustmentAmount between the given account and
        /// the adjustment cash account. Both lines carry the same amount, so the entry balances.
        /// </summary>
        internal static void AdjustAccount(int AccountID, decimal AdjustmentAmount)
        {
            JournalEntry entry = new JournalEntry();
            int debitAccountId = 0;
            int creditAccountId = 0;
            // The sign picks the direction. Example: +40 on account 9 debits 9 and credits
            // adjustment cash by 40, while -25 debits adjustment cash and credits 9, both by 25.
            // Zero takes the first branch and posts two zero lines.
            if (AdjustmentAmount >= 0)
            {
                debitAccountId = AccountID;
                creditAccountId = Accountant.accAdjustmentCash.AccountID;
            }
            else
            {
                debitAccountId = Accountant.accAdjustmentCash.AccountID;
                creditAccountId = AccountID;
            }
            // Lines hold positive amounts only, with the direction carried by debit versus credit,
            // so a negative amount is flipped after the accounts are chosen.
            if (AdjustmentAmount < 0)
            { AdjustmentAmount = AdjustmentAmount * -1; }

            entry.AddCreditTxn(creditAccountId, AdjustmentAmount, GADocumentType.Adjustments, 0);
            entry.AddDebitTxn(debitAccountId, AdjustmentAmount, GADocumentType.Adjustments, 0);
            // Any error from Save reaches the caller unchanged.
            try
            { entry.Save(); }
            catch (Exception)
            { throw; }
        }
        /// <summary>
        /// Uses the same row-to-class mapping as GetAccountsSymmery, filtered to rows whose
        /// SyncStatus is zero. The appended text needs the stored query to accept a Where clause.
        /// </summary>
        public static AccountCollection GetUnSynced()
        {
            AccountCollection Accounts = new AccountCollection();
            using (IDataReader reader = DbTools.ExecuteReader(Sqls.GetIt(SQPE.AccountsUnSynced)
                + " Where SyncStatus =0  "
                , null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    ISystemAccount bAccount = null;
                    DefaultAccountType sysAccountType = (DefaultAccountType)AConv.ToInt(reader["EnumValue"]);
                    switch (sysAccountType)
                    {
                        case DefaultAccountType.DrawerAccount:
                            bAccount = new DrawerAccount();
                            ((DrawerAccount)bAccount).Fill(reader);
                            break;
                        case DefaultAccountType.CCMachineAccount:
                            bAccount = new CCMachineAccount();
                            ((CCMachineAccount)bAccount).Fill(reader);                           
                            break;
                        default:
                            bAccount = new SystemAccount();
                            ((SystemAccount)bAccount).Fill(reader);
                            break;
                    }
                    Accounts.Add(bAccount);
                }
            }
            return Accounts;
        }
        /// <summary>
        /// Joins Accounts to itself on ParentID and returns the first non-null parent name. An
        /// account with no parent, an unknown ID, or only null names gives an empty string rather
        /// than null.
        /// </summary>
        public static string GetParentAccountName(int AccountID)
        {
            string SQL = @"select PrtAccs.AccountName from Accounts baseAcc Inner Join Accounts PrtAccs On baseAcc.ParentID = PrtAccs.AccountID ";
            SQL += " where BaseAcc.AccountID = " + AccountID;
            using (IDataReader reader = DbTools.ExecuteReader(SQL, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    if (!reader.IsDBNull(0))
                    { return reader.GetString(0); }
                }
            }
            return "";
        }
        public static string GetAccountName(int AccountID)
        {
            return GetAccountName(AccountID, DocumentType.Invalid);
        }
        /// <summary>
        /// The DocumentType only picks the table and key column. Vendor reads Vendors by VendorID
        /// and Employee reads Employees by ID. Every other value, including Invalid from the
        /// one-argument overload, reads Accounts by AccountID.
        /// </summary>
        public static string GetAccountName(int AccountID, DocumentType actype)
        {
            string SQL = null;
            switch (actype)
            {
                case DocumentType.Vendor:
                    SQL = "select Name from Vendors Where VendorID = " + AccountID;
                    break;
                case DocumentType.Employee:
                    SQL = "select Name from Employees Where ID = " + AccountID;
                    break;
                default:
                    SQL = "select AccountName from Accounts Where AccountID = " + AccountID;
                    break;
            }
            string ret = (string)DbTools.ExecuteScaller(SQL, null, DataCon.ConnectionString);
            // A database null comes back as null, unlike GetParentAccountName, which returns an
            // empty string.
            if (AConv.IsDBNull(ret))
            { ret = null; }
            return ret;
        }
        /// <summary>
        /// Builds a colon-separated path from the root down by recursing on ParentID. Example:
        /// account 7 named Cash, whose parent 3 is Assets with no parent, gives "Assets:Cash". An
        /// unknown ID returns null, and each level of the path costs one query.
        /// </summary>
        public static string GetAccountFullName(int AccountID)
        {
            string AccountFullname = null;
            using (IDataReader reader = DbTools.ExecuteReader("Select Accountname ,ParentID from Accounts Where AccountID =" + AccountID, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    AccountFullname = reader.GetString(0);
                    if (!reader.IsDBNull(1))
                    {
                        // The recursive call returns the parent's own full path, so exactly one
                        // prefix is added per ancestor.
                        AccountFullname = GetAccountFullName(reader.GetInt32(1)) + ":" + AccountFullname;
                    }
                }
            }
            return AccountFullname;
        }

        #region System Account

        /// <summary>
        /// GetSysAccount returns a list with at least one item whenever it returns normally,
        /// because it creates and saves an account when none is found. This therefore yields the
        /// first cached account of the type.
        /// </summary>
        public static ISystemAccount GetDefaultSysAccount(DefaultAccountType type)
        {
            return GetSysAccount(type, null).FirstOrDefault();
        }
        /// <summary>
        /// Passing null makes GetSysAccount create its own DataCon on the default connection
        /// string.
        /// </summary>
        public static List<ISystemAccount> GetSysAccount(DefaultAccountType type)
        {
            return GetSysAccount(type, null);
        }
        /// <summary>
        /// Builds an object in memory and sets its type; nothing is read or saved here, so the
        /// caller must save it, for example through SaveAccount.
        /// </summary>
        public static ISystemAccount CreateNewSysAccount(DefaultAccountType type)
        {
            ISystemAccount Account = null;
            switch (type)
            {
                case DefaultAccountType.DrawerAccount:
                    Account = new DrawerAccount();
                    
                    break;
                case DefaultAccountType.CCMachineAccount:
                    Account = new CCMachineAccount();
                    break;
                default:
                    Account = new SystemAccount();
                    break;
            }
            Account.SysAccountType = type;
            return Account;
        }
        public static DefaultAccountType GetSysAccountType(int AccountID)
        {
            // Reads EnumValue from DefaultAccounts for the account and casts it without checking
            // that it names a defined member.
            int Val = AConv.ToInt(DbTools.ExecuteScaller("select EnumValue from DefaultAccounts Where AccountID = " + AccountID, null, DataCon.ConnectionString));
            return (DefaultAccountType)Val;
        }
        /// <summary>
        /// Unlike GetSysAccount(type), this bypasses the cache and reads Accounts joined to
        /// DefaultAccounts. It returns the first row only, typed by its EnumValue column, and
        /// returns null for an ID with no DefaultAccounts row.
        /// </summary>
        public static IBaseAccount GetSysAccount(int AccountID)
        {
            using (IDataReader reader = DbTools.ExecuteReader("Select Accounts.* ,Def.* from Accounts Inner Join DefaultAccounts Def on Accounts.AccountID = def.accountID where Def.AccountID= " + AccountID, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    ISystemAccount Account = null;
                    DefaultAccountType sysAccountType = (DefaultAccountType)AConv.ToInt(reader["EnumValue"]);
                    switch (sysAccountType)
                    {
                        case DefaultAccountType.DrawerAccount:
                            Account = new DrawerAccount();
                            ((DrawerAccount)Account).Fill(reader);
                            break;
                        case DefaultAccountType.CCMachineAccount:
                            Account = new CCMachineAccount();
                            ((CCMachineAccount)Account).Fill(reader);
                            break;
                        default:
                            Account = new SystemAccount();
                            ((SystemAccount)Account).Fill(reader);
                            break;
                    }
                    // Returning inside the loop stops after the first row; the using block still
                    // disposes the reader.
                    return Account;
                }
            }
            return null;
        }
        /// <summary>
        /// Returns the account and its descendants down to five levels below it, keyed by
        /// AccountID, each as a new Account built from its ID.
        /// </summary>
        public static Dictionary<int, Account> GetChildren(int AccountID)
        {
            Dictionary<int, Account> Accounts = new Dictionary<int, Account>();
            // Each result row is one path down the tree. ID1 is the account itself and ID2 to ID6
            // are descendants at depths one to five. The left joins leave nulls where a branch
            // ends, so an account with no children still yields one row.
            string SQL = @"select base.AccountID ID1, acts.AccountID ID2, ";
            SQL += " acts2.AccountID ID3, acts3.AccountID ID4, acts4.AccountID ID5 ,acts5.AccountID ID6";
            SQL += " from Accounts base ";
            SQL += " Left Outer Join ";
            SQL += @" ( select child1.AccountID  ,child1.ParentID from Accounts child1) acts On base.AccountID = Acts.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child2.AccountID  ,child2.ParentID from Accounts child2) acts2 On acts.AccountID = acts2.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child3.AccountID  ,child3.ParentID from Accounts child3) acts3 On acts2.AccountID = acts3.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child4.AccountID  ,child4.ParentID from Accounts child4) acts4 On acts3.AccountID = acts4.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child5.AccountID  ,child5.ParentID from Accounts child5) acts5 On acts4.AccountID = acts5.ParentID";
            SQL += " Where Base.AccountID =" + AccountID;
            SQL += " Order By ID1 ,ID2,ID3 ,ID4 ,ID5,ID6";

            using (IDataReader reader = DbTools.ExecuteReader(SQL, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    // An ancestor appears on every path through it, so ContainsKey skips repeats.
                    // Example: base 10 has children 11 and 12, and 11 has child 13. The rows are
                    // (10,11,13) and (10,12), and keys are added in the order 10, 11, 13, 12.
                    if (!Accounts.ContainsKey(reader.GetInt32(0)))
                    {
                        Accounts.Add(reader.GetInt32(0), new Account(reader.GetInt32(0)));
                    }
                    if (!reader.IsDBNull(1) && !Accounts.ContainsKey(reader.GetInt32(1)))
                    {
                        Accounts.Add(reader.GetInt32(1), new Account(reader.GetInt32(1)));
                    }
                    if (!reader.IsDBNull(2) && !Accounts.ContainsKey(reader.GetInt32(2)))
                    {
                        Accounts.Add(reader.GetInt32(2), new Account(reader.GetInt32(2)));
                    }
                    if (!reader.IsDBNull(3) && !Accounts.ContainsKey(reader.GetInt32(3)))
                    {
                        Accounts.Add(reader.GetInt32(3), new Account(reader.GetInt32(3)));
                    }
                    if (!reader.IsDBNull(4) && !Accounts.ContainsKey(reader.GetInt32(4)))
                    {
                        Accounts.Add(reader.GetInt32(4), new Account(reader.GetInt32(4)));
                    }
                    if (!reader.IsDBNull(5) && !Accounts.ContainsKey(reader.GetInt32(5)))
                    {
                        Accounts.Add(reader.GetInt32(5), new Account(reader.GetInt32(5)));
                    }
                }
            }
            return Accounts;
        }
        /// <summary>
        /// Returns a query listing the IDs found at one depth under AccountID, where Level 1 is the
        /// account itself and Level 6 its fifth-level descendants. The aliases acc1 to acc6 line up
        /// with Level, so only 1 to 6 name a real column, and missing branches come back as nulls.
        /// </summary>
        private static string GetChildrenSQL(int AccountID, int Level)
        {
            string SQL = "Select ";
            SQL += " acc" + Level + ".AccountID ";
            SQL += " from Accounts acc1 ";
            SQL += " Left Outer Join ";
            SQL += @" ( select child1.AccountID  ,child1.ParentID from Accounts child1) acc2 On acc1.AccountID = acc2.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child2.AccountID  ,child2.ParentID from Accounts child2) acc3 On acc2.AccountID = acc3.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child3.AccountID  ,child3.ParentID from Accounts child3) acc4 On acc3.AccountID = acc4.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child4.AccountID  ,child4.ParentID from Accounts child4) acc5 On acc4.AccountID = acc5.ParentID";
            SQL += " Left Outer Join ";
            SQL += " ( select child5.AccountID  ,child5.ParentID from Accounts child5) acc6 On acc5.AccountID = acc6.ParentID";
            SQL += " Where acc1.AccountID =" + AccountID;
            return SQL;
        }
        /// <summary>
        /// ActualValue picks which scalar database function computes the balance. Both take only
        /// the AccountID, and the result goes through AConv.ToDecimal.
        /// </summary>
        public static decimal GetAccountBalance(int AccountID, bool ActualValue)
        {
            string SQL = null;
            if (ActualValue)
            {
                SQL = "SELECT  [dbo].[fnGetAccountActualBalance] (" + AccountID + ")";
            }
            else
            {
                SQL = "SELECT  [dbo].[GetAccountBalanceFunc] (" + AccountID + ")";
            }
            decimal amnt = AConv.ToDecimal(DbTools.ExecuteScaller(SQL, null, DataCon.ConnectionString));
            return amnt;
        }
        /// <summary>
        /// Defaults to the actual-balance function.
        /// </summary>
        public static decimal GetAccountBalance(int AccountID)
        {
            decimal amnt = GetAccountBalance(AccountID, true);
            return amnt;
        }

        /// <summary>
        /// Sums credits over the account and its descendants up to five levels deep, then adds the
        /// account's own opening balance when it is a credit (below zero, as a balance is the
        /// opening balance plus debits less credits). An ArchiveID of zero means entries that are
        /// not archived. Only the top account's OpenBalance is added, not the children's.
        /// </summary>
        public static decimal GetAccountCredit(int AccountID, int ArchiveID)
        {
            // The Where text is assembled in pieces, each ending in "and" or "or", so the pieces
            // join into one condition ahead of the IN lists.
            string SQL = " Select Sum(Credit) from Txns Inner Join TxnEntries TE on Txns.EntryID = TE.EntryID Where ";
            if (ArchiveID == 0) { SQL += " Te.ArchiveID is Null and "; }
            else { SQL += " Te.ArchiveID =" + ArchiveID + " and "; }
            SQL += " AccountID In ";
            // Six IN lists are joined with OR, one per depth from GetChildrenSQL. A credit line
            // therefore counts if its account is the given one or any descendant within five
            // levels.
            for (int i = 1; i <= 6; i++)
            {
                SQL += " (" + GetChildrenSQL(AccountID, i) + ") ";
                if (i != 6)
                {
                    SQL += " or  accountID In ";
                }
            }
            object value = DbTools.ExecuteScaller(SQL, null, DataCon.ConnectionString);
            // A Sum over no rows is null, so zero is used; a missing or null OpenBalance also
            // counts as zero.
            if (AConv.IsDBNull(value)) { value = 0; }
            object openbal = DbTools.ExecuteScaller("select OpenBalance From Accounts Where AccountID = " + AccountID, null, DataCon.ConnectionString);
            if (AConv.IsDBNull(openbal)) { openbal = 0; }
            // Min keeps only a negative opening balance, and subtracting it adds its size.
            // Example: credits of 100 on the account and 50 on a child, with OpenBalance -30, give
            // 150 - (-30) = 180. With OpenBalance 40, Min gives 0 and the result is 150.
            decimal amnt = Convert.ToDecimal(value) - Math.Min(Convert.ToDecimal(openbal), 0);
            return amnt;
        }

        /// <summary>
        /// Mirrors GetAccountCredit for debits, and adds the account's opening balance when it is a
        /// debit (above zero), so the debits less the credits give the balance.
        /// </summary>
        public static decimal GetAccountDebit(int AccountID, int ArchiveID)
        {
            string SQL = " Select Sum(Debit) from Txns Inner Join TxnEntries TE on Txns.EntryID = TE.EntryID Where ";
            if (ArchiveID == 0) { SQL += " Te.ArchiveID is Null and "; }
            else { SQL += " Te.ArchiveID =" + ArchiveID + " and "; }
            SQL += "AccountID In ";
            for (int i = 1; i <= 6; i++)
            {
                SQL += " (" + GetChildrenSQL(AccountID, i) + ") ";
                if (i != 6)
                {
                    SQL += " or  accountID In ";
                }
            }
            object value = DbTools.ExecuteScaller(SQL, null, DataCon.ConnectionString);
            if (AConv.IsDBNull(value)) { value = 0; }
            object openbal = DbTools.ExecuteScaller("select OpenBalance From Accounts Where AccountID = " + AccountID, null, DataCon.ConnectionString);
            if (AConv.IsDBNull(openbal)) { openbal = 0; }
            // Max keeps only a positive opening balance. Example: debits of 80 with OpenBalance 40
            // give 120. With OpenBalance -30, nothing is added and the result is 80, because
            // GetAccountCredit counts the -30 instead.
            decimal amnt = AConv.ToDecimal(value) + Math.Max(AConv.ToDecimal(openbal), 0);           
            return amnt;
        }
        #endregion
        #endregion
        #region TxnHelpers
        /// <summary>
        /// Keeps at most one line per account or variant in the entry. It finds a line by VariantID
        /// when that is above zero, else by accountID, then updates the line in place or adds a new
        /// one.
        /// </summary>
        internal static Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, JournalEntry jEntry, int VariantID, GADocumentType DocType)
        {
            // With neither key there is nothing to match or post, so null is returned.
            if (accountID == 0 && VariantID == 0)
            { return null; }
            Txn txn = null;
            if (VariantID > 0)
            {
                txn = TxnExtension.GetTxnByVariantID(jEntry.TxnList, VariantID);
            }
            else
            {
                txn = jEntry.GetTxn(accountID);
            }
            // A new line is added only for a positive amount; with both amounts zero or below,
            // nothing is added and null is returned. Credit is checked first, so when both are
            // positive only a credit line is made.
            if (txn == null)
            {
                if (creditAmount > 0)
                {
                    return jEntry.AddCreditTxn(accountID, creditAmount, DocType, VariantID);
                }
                if (debitAmount > 0)
                {
                    return jEntry.AddDebitTxn(accountID, debitAmount, DocType, VariantID);
                }
            }
            else
            {
                // A found line takes the credit if it is positive, else the debit if positive;
                // otherwise both sides are zeroed and the line stays in the entry. Example: credit
                // 0 and debit 12 leave Debit 12 and Credit 0.
                if (creditAmount > 0)
                {
                    txn.Credit = creditAmount;
                    txn.Debit = 0;

                }
                else
                    if (debitAmount > 0)
                    {
                        txn.Debit = debitAmount;
                        txn.Credit = 0;
                    }
                    else
                    {
                        txn.Debit = 0;
                        txn.Credit = 0;
                    }
                // Set on every found line, even one matched by account, so the line carries the
                // VariantID passed in, zero included.
                txn.VariantID = VariantID;
            }
            return txn;
        }
        /// <summary>
        /// Same lookup against the child lines of a Txn. As in the JournalEntry overload, setting
        /// one side zeroes the other, so a line never holds both.
        /// </summary>
        internal static Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, Txn jEntry, int VariantID, GADocumentType DocType)
        {
            if (accountID == 0 && VariantID == 0)
            { return null; }
            Txn txn = null;
            if (VariantID > 0)
            {
                // Searches the given Txn's Childrens list. New lines go through that Txn's own
                // AddCreditTxn or AddDebitTxn.
                txn = TxnExtension.GetTxnByVariantID(jEntry.Childrens, VariantID);
            }
            else
            {
                txn = TxnExtension.GetTxn(jEntry.Childrens, accountID);
            }
            // Follows the same rules as the JournalEntry overload: a positive credit wins, and
            // with no positive amount nothing is added and null is returned.
            if (txn == null)
            {
                if (creditAmount > 0)
                {
                    return jEntry.AddCreditTxn(accountID, creditAmount, DocType, VariantID);
                }
                if (debitAmount > 0)
                {
                    return jEntry.AddDebitTxn(accountID, debitAmount, DocType, VariantID);
                }
            }
            else
            {
                if (creditAmount > 0)
                {
                    txn.Credit = creditAmount;
                    txn.Debit = 0;
                  
                }
                else
                    if (debitAmount > 0)
                    {
                        txn.Debit = debitAmount;
                        txn.Credit = 0;
                       
                    }
                    else
                    {
                        txn.Debit = 0;
                        txn.Credit = 0;
                    }
                txn.VariantID = VariantID;
            }
            return txn;
        }
        #endregion
        #region Helpers

        /// <summary>
        /// Resolves a type to its accounts in three stages. It checks the static cache, then
        /// DefaultAccounts rows with a matching EnumValue, then a lookup by default name that saves
        /// an account if needed. Whatever it finds or creates is cached before it returns.
        /// </summary>
        internal static List<ISystemAccount> GetSysAccount(DefaultAccountType type, DataCon dcon)
        {
            if (null == _cachedAccounts)
            {
                _cachedAccounts = new Dictionary<DefaultAccountType, List<ISystemAccount>>();
            }
            if (_cachedAccounts.ContainsKey(type))
            {
                return  _cachedAccounts[type];
            }

            string SQL = "Select   * from DefaultAccounts where ";
            SQL += " EnumValue = " + (int)type;
            // A caller's DataCon is used for both queries and the save. On the create path it is
            // also committed and closed here. With null, a new DataCon is made on the default
            // connection string.
            dcon = dcon ?? new DataCon(DataCon.ConnectionString);
            dcon.CommandText = SQL;
            List<ISystemAccount> Accounts = new List<ISystemAccount>( );
            ISystemAccount Account = null;
            using (IDataReader reader = dcon.ExecuteReader())
            {
                while (reader.Read())
                {
                    // A null first column stops reading and keeps the accounts read so far; if
                    // none were read, the lookup by name follows.
                    if (reader.IsDBNull(0))
                    {
                        break;
                    }
                    // The concrete class comes from the requested type, not from the row.
                    switch (type)
                    {
                        case DefaultAccountType.DrawerAccount:
                            Account = new DrawerAccount();
                            ((DrawerAccount)Account).Fill(reader);
                            break;
                        case DefaultAccountType.CCMachineAccount:
                            Account = new CCMachineAccount();
                            ((CCMachineAccount)Account).Fill(reader);
                            break;
                        default:
                            Account = new SystemAccount();
                            ((SystemAccount)Account).Fill(reader);
                            break;
                    }
                    Accounts.Add(Account);
                }
            }
            // Only a non-empty result is cached here, so a type with no rows falls through to the
            // lookup by name.
            if (Accounts.Count > 0)
            {
                _cachedAccounts.Add(type, Accounts);
                return Accounts;
            }
            // Matches on the name from GetDefaultAccountName, quoted as a string literal, so a row
            // with that name can be found even though the EnumValue query did not return it.
            SQL = Sqls.GetIt(SQPE.AccountGetSysAccount2) + " Where DefaultAccounts.AccountName='" + GetDefaultAccountName(type)+ "'  ";
            dcon.CommandText = SQL;
            Account = null;
            using (IDataReader reader = dcon.ExecuteReader())
            {
                // Account is overwritten on each row, so if several rows match, the last one is
                // kept.
                while (reader.Read())
                {
                    switch (type)
                    {
                        case DefaultAccountType.DrawerAccount:
                            Account = new DrawerAccount();
                            ((DrawerAccount)Account).Fill(reader);
                            break;
                        case DefaultAccountType.CCMachineAccount:
                            Account = new CCMachineAccount();
                            ((CCMachineAccount)Account).Fill(reader);
                            break;
                        default:
                            Account = new SystemAccount();
                            ((SystemAccount)Account).Fill(reader);
                            break;
                    }
                }
            }
            // When no row matches by name either, a new SystemAccount is made, and the lines below
            // give it the default name and type and save it.
            if (null == Account)
            {
                Account = new SystemAccount();
            }
            // The name and type are also set on a found account, so the save writes them back.
            Account.Name = GetDefaultAccountName(type);
            Account.SysAccountType = type;
            ((SystemAccount)Account).Save(dcon);
            Accounts.Add(Account);
            _cachedAccounts.Add(type, Accounts);
            // Commit and Close run only on this create path; the earlier returns leave dcon as it
            // was.
            dcon.Commit();
            dcon.Close();
            return Accounts;
        }

        /// <summary>
        /// Maps drawer and safe-box accounts to the cash undeposited-funds account, and
        /// credit-card-machine accounts to the card one; any other type gives 0. Each lookup goes
        /// through GetDefaultSysAccount, so it may create those accounts.
        /// </summary>
        private static int GetParentAccountID(DefaultAccountType type, DataCon dcon)
        {
            switch (type)
            {
                case DefaultAccountType.DrawerAccount:
                case DefaultAccountType.SafeBoxAccount:
                    return GetDefaultSysAccount(DefaultAccountType.UndepositedFundsCash).AccountID;
                case DefaultAccountType.CCMachineAccount:
                    return GetDefaultSysAccount(DefaultAccountType.UndepositedFundsCreditCard).AccountID;
                default:
                    break;
            }
            return 0;
        }

        /// <summary>
        /// Several types map to fixed names. Any other type falls back to the enum member name.
        /// UndepositedFundsCheck and UndepositedFundseCheck have distinct names, so the lookup by
        /// name in GetSysAccount finds a separate row for each.
        /// </summary>
        private static string GetDefaultAccountName(DefaultAccountType Type)
        {
            switch (Type)
            {
                case DefaultAccountType.Receivable:
                    return "Accounts Receivable";
                case DefaultAccountType.UndepositedFundAccount:
                    return "Undeposited Funds";
                case DefaultAccountType.UndepositedFundsCash:
                    return "Undeposited Funds Cash";
                case DefaultAccountType.UndepositedFundsCheck:
                    return "Undeposited Funds Check";
                case DefaultAccountType.UndepositedFundsCreditCard:
                    return "Undeposited Funds CC";
                case DefaultAccountType.UndepositedFundseCheck:
                    return "Undeposited Funds eCheck" ;
                case DefaultAccountType.UndepositedFundsGiftCard:
                    return "Undeposited Funds Gift Card" ;
                case DefaultAccountType.UndepositedFundsTipCash:
                    return "Undeposited Funds Tip Cash";
                case DefaultAccountType.UndepositedFundsTipCreditCard:
                    return "Undeposited Funds Tip CC";
                case DefaultAccountType.ServiceCharge:
                    return "Services";
                case DefaultAccountType.DeliveryCharge:
                    return "Delivery";
              
                case DefaultAccountType.CCMachineAccount:
                    return "Credit Cards Machine";
                case DefaultAccountType.SalesTaxPayable:
                    return "Sales Tax Payable";
                case DefaultAccountType.InventoryAssets:
                    return "Inventory Assets";
                case DefaultAccountType.AdjustmentCashAccount:
                    return "Adj. Cash Account";
                case DefaultAccountType.CostOfGoods:
                    return "Cost of Goods Sold";
                case DefaultAccountType.SafeBoxAccount:
                    return "Safe Boxs Account";

                default:
                    break;
            }
            // Types not listed above use the enum member name as written. Example:
            // DefaultAccountType.Income becomes "Income".
            return Type.ToString();
        }

        #endregion

        #region save
        /// <summary>
        /// Tries the casts in this order and saves through the first that succeeds. An object of
        /// none of these classes saves through its Account property, and null does nothing.
        /// </summary>
        public static void SaveAccount(IBaseAccount account)
        {
            DrawerAccount bsAccount = account as DrawerAccount;
            CCMachineAccount ccAccount = account as CCMachineAccount;
            SystemAccount sysAccount = account as SystemAccount;
            if (null != bsAccount)
            {
                bsAccount.Save();
            }
            else if (null != ccAccount)
            {
                ccAccount.Save();
            }
            else if (null != sysAccount)
            {
                sysAccount.Save();
            }
            else if (null != account)
            {
                account.Account.Save();
            }
        }
        #endregion
        #region DrawerAccountHelper
        /// <summary>
        /// Unlike GetSysAccount(type), this always queries, uses no cache and creates nothing, so
        /// it can return an empty list. The where clause is appended to the stored
        /// AccountGetSysAccount2 query, which must accept one.
        /// </summary>
        public static List<ISystemAccount> GetSysAccounts(DefaultAccountType type)
        {
            List<ISystemAccount> Accounts = new List<ISystemAccount>();
            string SQL = Sqls.GetIt(SQPE.AccountGetSysAccount2)
                + "where ";
            SQL += " EnumValue = " + (int)type + " Order By EnumValue";
            try
            {
                using (IDataReader reader = DbTools.ExecuteReader(SQL, null, DataCon.ConnectionString))
                {
                    while (reader.Read())
                    {
                        // A null first column ends the read early and keeps the rows collected so
                        // far.
                        if (reader.IsDBNull(0))
                        {
                            break;
                        }
                        ISystemAccount Account = null;
                        // The object made in each branch is filled through a SystemAccount cast
                        // below, which throws InvalidCastException at run time unless the class
                        // derives from SystemAccount.
                        switch (type)
                        {
                            case DefaultAccountType.DrawerAccount:
                                Account = new DrawerAccount();
                                break;
                            case DefaultAccountType.CCMachineAccount:
                                Account = new CCMachineAccount();
                                break;
                            default:
                                Account = new SystemAccount();
                                break;
                        }
                        ((SystemAccount)Account).Fill(reader);
                        Accounts.Add(Account);
                    }
                }
            }
            catch (Exception)
            {
                // Errors reach the caller unchanged; the finally block is empty.
                throw;
            }
            finally
            { }
            return Accounts;
        }
        #endregion
    }
}
