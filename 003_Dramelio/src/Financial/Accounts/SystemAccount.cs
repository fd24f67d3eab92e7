/*
 * Ties one system-account role (a DefaultAccountType) to a ledger Account and keeps the
 * DefaultAccounts row for that pair in step. Fill loads the role, flags and linked IDs from a
 * reader without marking the object dirty, while the public-facing setters set dirty only on a
 * real change. Save writes the ledger account first when it is new or was touched through Account,
 * links a new one to the current company, and then UpdateSysAccount derives the flags and upserts
 * the defaults row. When no DataCon is passed, Save opens, commits and closes its own; a passed
 * one is left for the caller to commit and close.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Data.SqlTypes;
using Dramelio.Data;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;


namespace Dramelio.Financial.Accounts
{
    [System.Xml.Serialization.XmlRoot( "SystemAccount" )]
    [System.Serializable]
    public class SystemAccount : TORVARABase, ISystemAccount, IBaseAccount, IGaBase, IFinancialAccount
    {
        bool _ExpType;
        int _OtherAccountID;
        /// <summary>
        /// Cache of the linked account's name, filled on the first read of OtherAccountName and
        /// cleared whenever OtherAccountID is set.
        /// </summary>
        string _OtherAccountName;
        bool _ShowSummery;
        int _SysAccID;
        DefaultAccountType _SysAccType;
        int _accountID;
        private IList<IAccountObject> _childrens;
        private string _name;

        /// <summary>
        /// Key of the DefaultAccounts row: read from DefaultAccountID in Fill and, for a new row,
        /// taken from the identity returned when UpdateSysAccount inserts it.
        /// </summary>
        public virtual int SystemAccountID { get { return _SysAccID; } protected set { _SysAccID = value; } }

        public virtual IList<IAccountObject> Childrens { get { return _childrens; } protected set { _childrens = value; } }

        bool ExpenseType
        {
            get { return _ExpType; }
            set
            {
                // Setting the same value again leaves dirty untouched; only a real change marks
                // the object.
                if ( _ExpType != value ) dirty = true;
                _ExpType = value;
            }
        }

        bool ShowSummery
        {
            get { return _ShowSummery; }
            set
            {
                if ( _ShowSummery != value ) dirty = true;
                _ShowSummery = value;
            }
        }

        public virtual DefaultAccountType SysAccountType
        {
            get { return _SysAccType; }
            set
            {
                if ( _SysAccType != value ) dirty = true;
                _SysAccType = value;
            }
        }

        public virtual string OtherAccountName
        {
            get
            {
                // Looks the name up once and keeps it; a null result is not kept, so the lookup
                // runs again on the next read.
                return _OtherAccountName ?? ( _OtherAccountName = Accountant.GetAccountName( OtherAccountID ) );
            }
        }

        public virtual string Name { get { return _name; } set { _name = value; } }
        /// <summary>
        /// For example to relate an account to its book account or visa verso
        /// </summary>
        public virtual int OtherAccountID
        {
            get { return _OtherAccountID; }
            set
            {
                if ( _OtherAccountID != value ) dirty = true;
                _OtherAccountID = value;
                _OtherAccountName = null;
            }
        }



        /// <summary>
        /// Ledger account ID; 0 until Save inserts the account, after which UpdateSysAccount copies
        /// the new ID in.
        /// </summary>
        [Dramelio.Data.Attributes.DBField( "AccountID", System.Data.SqlDbType.Int, false, false )]
        public virtual int AccountID
        {
            get { return _accountID; }
            protected set { _accountID = value; }
        }



        private Dramelio.Financial.Accounts.Account _account;
        public virtual Account Account
        {
            get
            {
                // Created from AccountID on first read and kept. Any read of the delegating
                // properties below also creates it, which makes the next Save write the ledger
                // account too.
                return _account = _account ?? new Account( AccountID );
            }
            protected set
            {
                _account = value;
            }
        }

        // As an account of the chart (an AccountCollection holds it): its ledger account's values.
        public virtual string AccountNumber { get { return Account.AccountNumber; } set { Account.AccountNumber = value; } }
        public virtual DocumentType DocumentType { get { return Account.DocumentType; } set { Account.DocumentType = value; } }
        public virtual ChartAccountType ChartAccountType { get { return Account.ChartAccountType; } set { Account.ChartAccountType = value; } }
        public virtual int ParentID { get { return Account.ParentID; } set { Account.ParentID = value; } }
        public virtual bool Active { get { return Account.Active; } set { Account.Active = value; } }
        public virtual string DisplayName { get { return Account.DisplayName; } }
        public virtual decimal Balance { get { return Account.Balance; } }
        /// <summary>
        /// Interface form of Save; it reports 1 whatever happened, since failures surface only as
        /// exceptions.
        /// </summary>
        int IBaseAccount.Save(DataCon dcon) { Save(dcon); return 1; }



        public virtual void Save()
        {
            Save( null );
        }

        public virtual void Save( DataCon dcon )
        {
            // Recorded before dcon is replaced, so the later steps know whether the connection
            // belongs to the caller.
            bool hasdcon = dcon != null;
            dcon = dcon ?? new DataCon( DataCon.ConnectionString );

            bool inserting = false;
            try
            {
                // An ID of 0 means a new ledger account is inserted, the one the editor filled in
                // (its opening balance). Otherwise _account is set only if Account was read or
                // assigned earlier; if it was not, only the defaults row is written.
                if ( ( inserting = ( AccountID == 0 ) ) )
                    _account = Account;

                if ( _account != null )
                {
                    // Drawer, card machine and safe box accounts become bank-type accounts under
                    // the cash adjustment account; general expense becomes an expense account;
                    // every other role keeps the chart type already on the account.
                    if ( SysAccountType == DefaultAccountType.DrawerAccount
                         || SysAccountType == DefaultAccountType.CCMachineAccount
                         || SysAccountType == DefaultAccountType.SafeBoxAccount )
                    {
                        _account.ChartAccountType = ChartAccountType.Bank;
                        _account.ParentID = Accountant.accAdjCash.AccountID;

                    }
                    else if ( SysAccountType == DefaultAccountType.GeneralExpense )
                    {
                        _account.ChartAccountType = ChartAccountType.Expenses;
                    }

                    // The role's Name overwrites the ledger account's name on every save that
                    // writes the account.
                    _account.AccountName = Name;
                    _account.Save( dcon );
                    // A new account is linked to its company, as CreateObjectAccount does.
                    if ( inserting )
                        DbTools.ExecuteNonQuery( "INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (@CompanyID, @AccountID)", DataCon.ConnectionString,
                            new IDataParameter[] { new SqlParameter( "CompanyID", Common.Services.CurrentCompanyID ), new SqlParameter( "AccountID", _account.AccountID ) }, dcon );
                }

                // Runs after the ledger save so that a newly inserted account's ID can be copied
                // into AccountID and then into the defaults row.
                UpdateSysAccount( dcon );
                // Only a connection opened here is committed; a caller's transaction stays open
                // for its own commit.
                if ( !hasdcon ) dcon.Commit();
            }
            catch ( Exception ex )
            {
                // Rolls back even a caller's connection, then rethrows the original exception
                // unchanged.
                dcon.RollBack();
                throw;
            }
            finally
            {
                if ( !hasdcon )
                    dcon.Close();
            }
        }


        public virtual void Fill( IDataReader reader )
        {
            // Columns are read by name. Any exception is swallowed, so fields read before a
            // failing column keep their new values, the rest keep their old ones, and no error
            // reaches the caller.
            try
            {
                _SysAccType = (DefaultAccountType)reader[ "EnumValue" ].ToInt();
                _accountID = reader[ "AccountID" ].ToInt();
                Name = reader[ "AccountName" ].ToString();
                _ExpType = Convert.ToBoolean( reader[ "ExpensePayType" ] );
                _ShowSummery = Convert.ToBoolean( reader[ "ShowSum" ] );
                _SysAccID = Dramelio.Data.AConv.ToInt( reader[ "DefaultAccountID" ] );

                // A NULL OtherAccountID leaves the current value in place rather than resetting it
                // to 0.
                if ( !Dramelio.Data.AConv.IsDBNull( reader[ "OtherAccountID" ] ) )
                {
                    _OtherAccountID = Dramelio.Data.AConv.ToInt( reader[ "OtherAccountID" ] );
                }
            }
            catch ( Exception )
            {
            }
        }

        /// <summary>
        /// Derives the flags from the role, takes the ledger account's ID, upserts the
        /// DefaultAccounts row keyed on AccountID and EnumValue, then writes OtherAccountID.
        /// </summary>
        void UpdateSysAccount( DataCon dcon )
        {
            // Recomputed on every save. Bank, safe and drawer are expense-payable; card machine,
            // general expense and the rest are not. The accounts that hold money (these and the
            // card machines) are the ones the accounting summary lists.
            switch ( SysAccountType )
            {
                case DefaultAccountType.BankAccount:
                case DefaultAccountType.SafeBoxAccount:
                case DefaultAccountType.DrawerAccount:
                    ExpenseType = true;
                    ShowSummery = true;
                    break;
                default:
                    ExpenseType = false;
                    // For example, CCMachineAccount gives ExpenseType false and ShowSummery true;
                    // GeneralExpense gives both false.
                    ShowSummery = SysAccountType == DefaultAccountType.CCMachineAccount;
                    break;
            }

            // Set only when the ledger account was loaded or assigned; otherwise the ID read by
            // Fill is used.
            if ( _account != null )
                _accountID = _account.AccountID;

            // An OtherAccountID of 0 is sent as SQL NULL, so 0 means no linked account.
            SqlParameter[] args = new SqlParameter[]
            {
                new SqlParameter("Name",Name),
                new SqlParameter("AccountID",AccountID),
                new SqlParameter("ExpensePayType",ExpenseType),
                new SqlParameter("ShowSum",ShowSummery),
                new SqlParameter("OtherAccountID", OtherAccountID!=0? new SqlInt32(OtherAccountID) : SqlInt32.Null ),
                new SqlParameter("EnumValue",(int)SysAccountType)
            };

            // A match updates only the name and enum value, so ExpensePayType and ShowSum are
            // set only when the row is inserted; the linked account is updated after it.
            object retobj = DbTools.ExecuteScaller( @" MERGE dbo.DefaultAccounts AS targ
  USING 
    (      SELECT  @Name , @AccountID ,@EnumValue , @ExpensePayType ,  @ShowSum ,    @OtherAccountID    ) AS src ( AccountName, AccountID, EnumValue, ExpensePayType, ShowSum, OtherAccountID )
  ON ( targ.AccountID = src.AccountID
       AND targ.EnumValue = src.EnumValue )
  WHEN NOT MATCHED THEN
 INSERT ( AccountName, AccountID, EnumValue, ExpensePayType, ShowSum, OtherAccountID )
     VALUES ( AccountName, AccountID, EnumValue, ExpensePayType, ShowSum, OtherAccountID )
  WHEN MATCHED   THEN
 UPDATE     SET AccountName = src.AccountName, EnumValue = src.EnumValue; Select Scope_Identity();", args, DataCon.ConnectionString, dcon );

            // Takes the identity returned by the batch only when no ID is held yet and the value
            // is positive; an existing ID is never replaced.
            SystemAccountID = SystemAccountID == 0 && retobj.ToInt() > 0 ? retobj.ToInt() : SystemAccountID;
            // Needed because the MERGE writes OtherAccountID only on insert; this sets it on
            // existing rows too, again storing 0 as NULL.
            DbTools.ExecuteNonQuery( "UPDATE DefaultAccounts SET OtherAccountID = @OtherAccountID WHERE AccountID = @AccountID AND EnumValue = @EnumValue", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter( "OtherAccountID", OtherAccountID != 0 ? new SqlInt32( OtherAccountID ) : SqlInt32.Null ), new SqlParameter( "AccountID", AccountID ), new SqlParameter( "EnumValue", (int)SysAccountType ) }, dcon );

        }

    }
}
