/*
 * Represents an agency stored in the Agencies table, whose ID is also the ID of its own ledger
 * account. A first Save creates that account through AccountCollection.CreateObjectAccount, takes
 * its ID as AgencyID and then saves the agency through the base class, opening, committing and
 * closing a connection only when the caller passes none. Constructing with a positive ID loads the
 * row through Load and Fill, while Balance and Account are fetched lazily by that same ID.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using Dramelio.Companies;
using Dramelio.Financial.Accounts;
using Dramelio.Interfaces;

namespace Dramelio.Financial
{
    [System.Xml.Serialization.XmlRoot( "Agencies" )]
    [System.Serializable]
    [DBTable( "Agencies", new string[] { "AgencyID" }, "", "FillPricekey" )]
    public class Agency : CompanyBusinessObject, IBaseAccount, IGaBase
    {

        // -1 marks a value not yet fetched, so a stored balance of exactly -1 would be looked up
        // again on each read.
        decimal _Balance = -1;
        decimal _CreditLimit = -1;
        decimal _CurrentCredit = -1;

        public Agency() : this( 0 ) { }

        public Agency( int agencyId )
        {
            AgencyName = "";
            // Zero or negative IDs skip the database and leave an empty agency with a blank name.
            if ( agencyId > 0 ) Load( agencyId );
        }

        public const string FinancialSuffx = "AGF";
        public const string PayrollSuffex = "AGP";
        public const string TaxesSuffex = "AGT";
        public const string Suffex = "AGN";
        int  _AgencyID;
        string _AgencyName;
        AgencyType  _Type;


        [DBField( "AgencyID", SqlDbType.Int, false, false )]
        public virtual int AgencyID
        {
            get { return _AgencyID; }
            protected set { _AgencyID = value; }
        }

        [DBField( "AgencyName", SqlDbType.NVarChar, false, false )]
        public virtual string AgencyName
        {
            get { return _AgencyName; }
            set { _AgencyName = value; }
        }

        [DBField( "Type", SqlDbType.Int, false, false )]
        public virtual AgencyType Type
        {
            get { return _Type; }
            set { _Type = value; }
        }

        // AgencyID doubles as the ledger account ID, so the balance is requested with it and
        // cached after the first read.
        public virtual decimal Balance { get { return _Balance == -1 ? _Balance = Accountant.GetAccountBalance( AgencyID ) : _Balance; } }

        public virtual int Save( DataCon dcon )
        {
            bool inserting = AgencyID == 0;
            bool callerOwnsConnection = true;
            if ( dcon == null ) { callerOwnsConnection = false; dcon = new DataCon( DataCon.ConnectionString ); }
            try
            {
                if ( AgencyID == 0 )
                {
                    // AgencyID is still 0 here, so the account number passed is "0-AGN". The new
                    // account's ID then becomes AgencyID, which base.Save writes.
                    Account acc = AccountCollection.CreateObjectAccount( AgencyID, Agency.Suffex, AgencyName, this.AgencyID + "-AGN", DocumentType.Employee, ChartAccountType.LongTermLiability, 0, 0, dcon );
                    AgencyID = acc.AccountID;
                }

                base.Save( dcon );

                if ( !callerOwnsConnection ) dcon.Commit();
            }
            catch ( System.Exception ex )
            {
                dcon.RollBack();
                throw;
            }
            finally
            {
                if ( !callerOwnsConnection )
                    dcon.Close();

            }

            return 1;
        }

        private Dramelio.Financial.Accounts.Account _account;
        public virtual Account Account
        {
            get
            {
                return _account = _account ?? new Account( AgencyID );
            }
            protected set
            {
                _account = value;
            }
        }


        // Each row returned goes to Fill, so with several rows the last one wins, and the result
        // is true even when no row is found. The parameter hides the AgencyID property inside this
        // method.
        public virtual bool Load( int AgencyID )
        {
            IDataParameter[] args = new IDataParameter[] { new SqlParameter( "AgencyID", AgencyID ) };
            using ( IDataReader reader = DbTools.ExecuteReader( "Select * from Agencies Where AgencyID = @AgencyID", args, DataCon.ConnectionString ) )
            {
                while ( reader.Read() )
                    Fill( reader );
            }

            return true;
        }

        public virtual void Fill( IDataReader reader )
        {
            // Reads by position, so it depends on the column order that SELECT * in Load returns:
            // ID, then name, then type.
            AgencyID = reader.GetInt32( 0 );
            AgencyName = reader.GetString( 1 );
            Type = (AgencyType)reader.GetInt32(2);
        }
    }
}
