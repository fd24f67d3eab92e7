/*
 * Reads the Accounts table into Account objects and creates accounts when a lookup finds nothing.
 * Each query runs through DbTools.ExecuteReader or ExecuteScaller on DataCon.ConnectionString, and
 * each row is turned into an object with Account.Fill. Creation paths first look for a matching
 * row and reuse it, so calling them repeatedly does not add duplicates. GetDefaultAccount calls
 * itself to find or create parent accounts. CreateObjectAccount works only through the caller's
 * DataCon, so its save, renumbering and company link all go through that one object.
 */
using System;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Common;
using System.Xml.Serialization;
using System.Data.SqlClient;

namespace Dramelio.Financial.Accounts
{
    /// <summary>
    /// Serialized under the XML root "Accounts"; it holds IFinancialAccount items, but the static
    /// helpers build and return concrete Account objects.
    /// </summary>
    [XmlRoot("Accounts")]
    [Serializable]
    public class AccountCollection :GList<IFinancialAccount>
    {
        /// <summary>
        /// Reads only the first matching row and returns null when no account has that number; the
        /// collection's own items are neither read nor changed.
        /// </summary>
        public Account GetAccount(string AccountNumber)
        {
            string s = " SElect Accounts.* from Accounts Where AccountNumber =@AccNum";
            SqlParameter[] Pers = new SqlParameter[] { new SqlParameter("Accnum", (object)AccountNumber) };
            using (var DataReader = DbTools.ExecuteReader(s,Pers ,DataCon.ConnectionString ) )
            {
                if (DataReader.Read())
                {
                    Account a = new Account();
                    a.Fill(DataReader);
                    return a;
                }
                else
                {
                    return null;
                }
            }
        }

        public static AccountCollection GetExpensesPayAccounts()
        {
            AccountCollection list = new AccountCollection();
            // Only accounts linked in DefaultAccounts with ExpensePayType 1 are returned; with no
            // match the result is an empty collection, not null.
            string s = " SElect Accounts.* from DefaultAccounts Inner Join Accounts On Accounts.AccountID = DefaultAccounts.AccountID where ExpensePayType =1";
            using (var DataReader = DbTools.ExecuteReader(s, null, DataCon.ConnectionString))
            {
               
                while (DataReader.Read()) 
                {
                    Account a = new Account();
                    a.Fill(DataReader);
                    list.Add(a);
                }
            }
            return list;
        }

        internal static Account GetDefaultAccount(ChartAccountType ChartType,DocumentType docType)
        {
            Account Account = null;
            using (var DataReader = DbTools.ExecuteReader("Select * from Accounts where   DocumentType=" + (int)docType + " and  ChartAccountType =" + (int)ChartType   , null, DataCon.ConnectionString))
            {
                // If several rows share this document type and chart type, each one overwrites the
                // previous, so the last row read is the one returned.
                while (DataReader.Read())
                {
                    Account = new Account();
                    Account.Fill(DataReader);
                }
            }
            // No stored default exists, so a new one is built, given a parent, named after the
            // enum member and saved before being returned.
            if (Account == null)
            {
                Account = new Account();

                switch (ChartType)
                {
                    // Parents found through GetDefaultAccount are themselves created on demand.
                    // For example, FixedAsset with no Assets/Financial row first creates "Assets",
                    // then saves "FixedAsset" under it.
                    case ChartAccountType.FixedAsset:
                        Account.ParentID = GetDefaultAccount(ChartAccountType.Assets,DocumentType.Financial). AccountID;
                        break;
                    case ChartAccountType.BankFixed:
                        Account.ParentID = GetDefaultAccount(ChartAccountType.Bank, DocumentType.Financial).AccountID;
                        break;
                    case ChartAccountType.AccunlatedDepreciation:
                        Account.ParentID = GetDefaultAccount(ChartAccountType.CurrentAssets,DocumentType.Financial) .AccountID;break;
                    case ChartAccountType.Expenses:
                        Account.ParentID =Accountant.accIncome. AccountID; break;
                    case ChartAccountType.Income:
                        Account.ParentID = Accountant.accIncome.AccountID; break;
                    case ChartAccountType.ContraExpense:
                        Account.ParentID = Accountant.accIncome.AccountID; break;
                    case ChartAccountType.ContraIncome:
                        Account.ParentID = Accountant.accIncome.AccountID; break;
                    case ChartAccountType.InventoryAsset:
                        Account.ParentID = GetDefaultAccount(ChartAccountType.Assets, DocumentType.Financial).AccountID;break;
                    case ChartAccountType.SpecialInventory:
                        Account.ParentID =Accountant.accIncome. AccountID; break;
                    case ChartAccountType.Installments:
                        Account.ParentID =Accountant.accIncome. AccountID; break;
                    case ChartAccountType.TrackertInstallments:
                        Account.ParentID = Accountant.accIncome.AccountID; break;
                    case ChartAccountType.FreeInstallments:
                        Account.ParentID = Accountant.accIncome.AccountID; break;
                    case ChartAccountType.PreviousPayable:
                        Account.ParentID = GetDefaultAccount(ChartAccountType.Payable, DocumentType.Financial).AccountID;break;
                    // Assets/Financial is the one combination that gets no parent assignment,
                    // which ends the recursion. Any other unlisted chart type or document type is
                    // placed under Assets/Financial.
                    default:
                        if (ChartType != ChartAccountType.Assets || docType != DocumentType.Financial)
                            Account.ParentID = GetDefaultAccount(ChartAccountType.Assets, DocumentType.Financial).AccountID;
                        break;
                }

               Account.AccountName = ChartType.ToString();
                Account.Active = true;
                Account.OpenBalance = 0;
                Account.DocumentType = docType;
                Account.ChartAccountType = ChartType;
                Account.Save();
            }
            return Account;
        }



        /// <summary>
        /// Same as the six-argument overload with ParentAccountID 0.
        /// </summary>
        public static Account CreateAccount(string accName, string accNum, DocumentType acType, ChartAccountType acChartType, decimal OpenBalance)
        {
            Account a = CreateAccount(accName,accNum,acType,acChartType,OpenBalance,0);
            
            return a;
        }
        
        
        public static Account CreateAccount(string accName, string accNum, DocumentType acType, ChartAccountType acChartType, decimal OpenBalance,int ParentAccountID )
        {
            int accID = 0;
            // Matching is on name, document type and chart type together; the account number takes
            // no part in it.
            using (var DataReader = DbTools.ExecuteReader("Select * from Accounts where  accountname=@accName and DocumentType=" + (int)acType + " and ChartAccountType=" + (int)acChartType, new SqlParameter[] { new SqlParameter ("accName", accName )}, DataCon.ConnectionString))
            {
                while (DataReader.Read())
                {
                    // The first column of the row is taken as the ID; when several rows match, the
                    // last one read wins.
                    accID = DataReader.GetInt32(0);
                }
            }
            Account acc = new Account();
            // An existing account is loaded and returned as stored, and the number, balance and
            // parent passed in are not applied to it.
            if (accID != 0)
            {
                acc.Load(accID);
                return acc;
            }
            acc.AccountName = accName;
            acc.AccountNumber = accNum;
            acc.DocumentType = acType;
            acc.ChartAccountType = acChartType;
            acc.ParentID = ParentAccountID;
             acc.OpenBalance = OpenBalance;
              acc.Active = true;
            acc.Save();
            return acc;

        }


        public static int CheckAccountExist(string accountName , DocumentType DocType,int accID ,string accNum)
        {
            SqlParameter accountNumber = new SqlParameter("accNum", accNum);
            SqlParameter AccName = new SqlParameter("accName", accountName);
            // The match is on accID alone; an accID of 0 returns 0 without querying the database.
            if (accID != 0)
            {
              string cmd = "Select AccountID from Accounts where accountid=" + accID ;
                return AConv.ToInt(DbTools.ExecuteScaller(cmd, new SqlParameter[] { accountNumber , AccName }, DataCon.ConnectionString));
            }
            return 0;

            
        }


        internal static Account CreateObjectAccount(int accID ,string accountSuffix, string accName, string accNum, DocumentType acType, ChartAccountType acChartType, decimal OpenBalance, int ParentAccountID, DataCon dcn)
        {
            // A non-zero result means an account with that ID already exists, and it is returned
            // without creating a new one or adding a company link.
            int accountid = CheckAccountExist(accName, acType, accID, accNum);
            if (accountid!=0)
            {
                Account account = new Account();
                account.Load(accountid);
                return account;
                
            }

            Account acc = new Account();
            acc.AccountName = accName;
            acc.AccountNumber = accNum + accountSuffix;
            acc.DocumentType = acType;
            acc.ChartAccountType = acChartType;
            acc.ParentID = ParentAccountID;
            acc.OpenBalance = OpenBalance;
            acc.Active = true;
            // The save must come before the renumbering, which uses the AccountID read after it.
            acc.Save(dcn);
            // The number set above is replaced in the database and in memory by
            // "<AccountID>-<suffix>". For example, ID 57 with suffix "C" gives "57-C".
            acc.UpdateField("accountnumber", acc.AccountID + "-" + accountSuffix, dcn);
            acc.AccountNumber =  acc.AccountID +"-" + accountSuffix;
            // Links the new account to Services.CurrentCompanyID; this row is added only when the
            // account has just been created.
            dcn.CommandText = "INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID ) VALUES (" +  Services.CurrentCompanyID + ","+ acc.AccountID  +")";

            dcn.ExecuteNonQuery();
            return acc;

        }

        /// <summary>
        /// Filters on the given document type and the FinanceAccount chart type; ordering by
        /// account number applies only when ParentOnly is set.
        /// </summary>
        public static AccountCollection GetAccountsByType(DocumentType accountType ,bool ParentOnly)
        {
            AccountCollection Ac = new AccountCollection ();
            string s = "Select * from Accounts where " ;
                    s += " ChartAccountType= " + (int)ChartAccountType.FinanceAccount + " And DocumentType=@docType";

            // Without ParentOnly, child accounts are included and no ORDER BY is added.
            if (ParentOnly)
                s += " And ParentID is Null order by accountnumber ";

            using (var DataReader = DbTools.ExecuteReader(s, new SqlParameter[] { new SqlParameter("docType", (int)accountType) }, DataCon.ConnectionString))
            {
                while (DataReader.Read())
                {
                    Account Account = new Account ();
                    Account.Fill(DataReader);
                    Ac.Add(Account);
                }
            }
            return Ac;

        }



    }
}
