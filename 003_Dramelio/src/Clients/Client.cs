/*
 * Represents a client record that maps to the Clients table, with lookup helpers and lazily loaded
 * related data. A client is loaded by ID, by name or by QBName, and Load(int) reads one row
 * through Fill and then drops the cached users, special items and addresses so they reload for the
 * new ID. Save runs inside a transaction taken from the base class: it rejects a blank or
 * duplicate name within the current company, gives a new client the ID of a freshly created
 * receivable account, and then saves each related set that was loaded. Delete first checks that no
 * case references the client, then removes its child rows and the client row in one DataCon.
 */
using System;
using System.Text;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Common;
using System.Data;
using Dramelio.Data.Tools;
using Dramelio.Common.SQLS;
using Dramelio.Order;
using Dramelio.CreditCards;
using Dramelio.Financial.Accounts;
using Dramelio.Catalog;
using System.Data.SqlClient;
using Dramelio.Companies;
using Dramelio.Model.Employees;
using Dramelio.Sync;
namespace Dramelio.Clients
{
    /// <summary>
    /// The attributes name the Clients table with ID as its key column, and the XML root element as
    /// Clients.
    /// </summary>
    [Serializable()]
    [XmlRoot("Clients")]
    [DBTable("Clients", new string[] { "ID" }, "")]
    public class Client : SyncListBASE, IDbChanges, Dramelio.Interfaces.IBaseAccount, IGaBase, IQBListObject
    {
        // mClientUsers is bound to this object while ID is still 0. Load later sets it to null so
        // that the ClientUsers getter builds a fresh one.
        public Client()
        {
            mClientUsers = new ClientUsers(this);
        }

        // With Load set, LoadByName searches for ClientName. If no row matches, ID stays 0 and
        // Name keeps the value passed in.
        public Client(string ClientName, bool Load)
        {

            DataCon.ConnectionString = DataCon.ConnectionString;
            this.Name = ClientName;
            if (Load)
            {
                this.LoadByName(ClientName);
            }
        
        }

        // Only a positive ID triggers Load. Zero or a negative ID gives an unsaved object that
        // still carries that ID.
        public Client(int CLientID)
        {
            this.ID = CLientID;
            if (this.ID > 0)
            {
                this.Load(CLientID);
            }
        
        }

        // Passed to AccountCollection.CreateObjectAccount when Save creates the account for a new
        // client.
        private const string Suffix = "-CL";

        private ClientCollection _mChilderClientCollection;

        private Dramelio.Order.JobCaseCollection _Cases;

        private Dramelio.CreditCards.CreditCardCollection _CreditCards;

        private ClientLineItemCollection _Items;

        private long _Seq = 0L;

        private ClientType _Type = ClientType.WalkIn;

        private decimal _CrDebit = -1m;

        private decimal _balance = -1m;

        // Alias of Name, so setting it renames the client.
        protected internal virtual string AccountName
        {
            get { return Name; }
            set { Name = value; }
        }


        private int _parentID;
        public virtual int ParentID
        {
            get
            {
                return this._parentID;
            }
            set
            {
                this._parentID = value;
            }
        }

        // The getter never queries. It creates an empty collection on first access, and callers
        // fill it or assign their own.
        public virtual ClientCollection Childrens
        {
            get
            {
                if (_mChilderClientCollection == null)
                {
                    _mChilderClientCollection = new ClientCollection();
                }
                return _mChilderClientCollection;
            }
            set { _mChilderClientCollection = value; }
        }

        // The value is stored as a CaseStatus that starts at Opened. The setter casts any int to
        // the enum, and C# does not check that the number is a defined member.
        private CaseStatus _status = CaseStatus.Opened;
        public virtual int Status
        {
            get { return (int)_status; }
            set { _status = (CaseStatus)value; }
        }

        #region Public Static Functions

        // Returns "" when no row has this ID. Otherwise it returns the Name column of the first
        // row.
        public static string GetClientName(int sID)
        {

            DataSet ds;

            ds = Dramelio.Common.Services.FillDataSet("Select Name from Clients where ID=" + sID, false);

            if (ds.Tables[0].Rows.Count == 0)
            {
                return "";
            }
            else
            {
                return (string)ds.Tables[0].Rows[0]["Name"];
            }
        
        }

        // The name is trimmed and lowercased before the lookup, and a blank name returns 0 without
        // a query. A name with no match also returns 0, because the Client constructor leaves ID
        // at 0 when LoadByName finds nothing.
        public static long GetClientID(string Name)
        {
            Name = Name.Trim().ToLower();
            if (Name.Trim() == "")
            {
                return 0;
            }
            else
            {
                Client ThisClient = new Client(Name, true);
                return ThisClient.ID;
            }
        
        }

        // Exactly one of QBName and Name must be non-blank. For example, QBName "" with Name
        // "Acme" searches by Name, and both filled or both blank returns false without a query.
        // Both arguments are trimmed, so null is not accepted. returnID changes only when a row is
        // found.
        public static bool IsFound(string QBName, string Name, ref int returnID)
        {
            DataCon DBCon = new DataCon();
            DataCon.ConnectionString = DataCon.ConnectionString;
            DBCon.Init("select ID from Clients where qbname =@qbname");
            // The command uses DBCon.Connection and DBCon.Transaction, which exist only after the
            // Init call above.
            SqlCommand cmd = null;
            if ((String.IsNullOrEmpty(QBName.Trim())) && (!String.IsNullOrEmpty(Name.Trim())))
            {
                cmd = new SqlCommand("select Id From Clients  where Name =@Name", DBCon.Connection, DBCon.Transaction);
                cmd.Parameters.Add("name", SqlDbType.VarChar);
                cmd.Parameters["Name"].Value = Name;
            }
            else if ((!String.IsNullOrEmpty(QBName.Trim())) && (String.IsNullOrEmpty(Name.Trim())))
            {
                cmd = new SqlCommand("select Id From Clients  where QbName =@QBName", DBCon.Connection, DBCon.Transaction);
                cmd.Parameters.Add("Qbname", SqlDbType.VarChar);
                cmd.Parameters["QBName"].Value = (QBName);
            }
            else
            {
                return false;
            }
            SqlDataAdapter cmda = new SqlDataAdapter(cmd);
            DataTable dt = new DataTable();
            cmda.Fill(dt);
            cmd.Dispose();
            DBCon.Close();
            DBCon.Dispose();
            // Only the first row matters: its ID goes to returnID and the method returns at once.
            foreach (DataRow dr in dt.Rows)
            {
                returnID = (int)dr["ID"];
                return true;
            }

            return false;
        }

        #endregion

        #region Public Functions
        // Any row in Cases with this ClientID blocks deletion. Delete calls this check and throws
        // when it fails.
        public virtual bool ValidToDelete()
        {
            DataSet ds = Dramelio.Common.Services.FillDataSet("Select * from Cases where ClientID=" + ID, false);
            if (ds.Tables[0].Rows.Count > 0)
            {
                ds.Dispose();
                return false;
            }
            ds.Dispose();
            return true;
        }
        // Builds an in-memory table from SpecialItems. Its ID column holds row numbers 1..n, not
        // database IDs.
        public virtual DataTable GetItemsTable()
        {
            DataTable mc = new DataTable();
         
            DataColumn dclmncIdColumn = new DataColumn("ID", typeof(int));
            mc.Columns.Add(dclmncIdColumn);
            DataColumn[] keys = new DataColumn[1];
            keys[0] = dclmncIdColumn;
            mc.PrimaryKey = keys;
            mc.Columns.Add("LineItem", typeof(string));
            mc.Columns.Add("SubItem", typeof(int));
            mc.Columns.Add("Price", typeof(decimal));
            
            LineItem nItem = null;
            DataRow dr = null;
            int RowID = 0;
            foreach (ClientLineLineItem item in this.SpecialItems)
            {
                nItem = item;
                RowID = RowID + 1;
                dr = mc.NewRow();
                dr["LineItem"] = nItem.Name;
                // When an item has a CreatorID and no ":" yet, the SubItems name is appended to
                // it, so "Crown" with a matching sub-item "Zirconia" becomes "Crown:Zirconia".
                // This changes the item's own Name, so later calls find the colon and skip the
                // query.
                if (nItem.CreatorID != 0 && nItem.Name.Trim().ToLower().IndexOf(":") == -1)
                {
                    DataSet ds = Dramelio.Common.Services.FillDataSet("Select Name from SubItems where ID =" + nItem.CreatorID, false);
                    if (ds.Tables[0].Rows.Count > 0)
                    {
                        nItem.Name = nItem.Name +":"+ ds.Tables[0].Rows[0]["Name"];
                        dr["LineItem"] = nItem.Name;
                    }
                    ds.Dispose();
                
                }
                dr["Price"] = nItem.BasePrice;
                dr["id"] = RowID;
                mc.Rows.Add(dr);
            }
            return mc;
        }

        // Same pattern as GetItemsTable: the ID column holds row numbers. Reading ClientUsers may
        // first reload the users when their ClientID differs from ID.
        public virtual DataTable GetUsersTable()
        {
            DataTable mc = new DataTable();

            DataColumn dclmncIdColumn = new DataColumn("ID", typeof(int));
            mc.Columns.Add(dclmncIdColumn);
            DataColumn[] keys = new DataColumn[1];
            keys[0] = dclmncIdColumn;
            mc.PrimaryKey = keys;
            mc.Columns.Add("Name", typeof(string));
            mc.Columns.Add("Email", typeof(string));
            mc.Columns.Add("Phone", typeof(string));
            mc.Columns.Add("Fax", typeof(string));
            mc.Columns.Add("EmailME", typeof(bool));
            mc.Columns.Add("CoverFax", typeof(bool));

            ClientUser nItem = null;
            DataRow dr = null;
            int RowID = 0;
            foreach (ClientUser item in this.ClientUsers)
            {
                nItem = item;
                RowID = RowID + 1;
                dr = mc.NewRow();
                dr["Name"] = nItem.Name;
                // "email", "phone" and "EMailMe" still resolve to the declared columns, because
                // DataTable column lookup falls back to case-insensitive matching when only one
                // column fits.
                dr["email"] = nItem.Email;
                dr["phone"] =nItem.Phone;
                dr["Fax"]=nItem.Fax;
                dr["EMailMe"] =nItem.EmailMe;
                dr["CoverFax"] =nItem.CoverFax;
                dr["id"] = RowID;
                mc.Rows.Add(dr);
            }
            return mc;
        }


        private Dramelio.Financial.Accounts.Account _account;
        // Built from ID on first access and then cached. An instance read while ID is 0 keeps that
        // ID even after Save assigns a new one.
        public virtual Account Account
        {
            get
            {
                if (_account == null)
                {
                    _account = new Account(this.ID);
                }
                return _account;
            }
            protected set { _account = value; }
        }

        // Either returns true or throws: a client with cases raises an exception instead of
        // returning false.
        public virtual bool Delete()
        {
            bool DelStatus = false;
            if (ValidToDelete())
            {
                DataCon mc = new DataCon(DataCon.ConnectionString);
                
                try
                {
                    // Every statement runs through the same DataCon, so Commit applies them
                    // together and a failure in any of them reaches RollBack in the catch. Child
                    // rows in AddressBook, CC, ClientLineItems and ClientUser are removed before
                    // the Clients row.
                    mc.Init("select Id from addressbook where id =0 ");
                    mc.CommandText = "Delete from AddressBook where (ItemID=" + this.ID + " ANd ItemType=" + (int)ContactInfoType.Client + " )";
                    mc.ExecuteNonQuery();

                    mc.CommandText = "Delete from CC where (ClientID=" + this.ID + ")";
                    mc.ExecuteNonQuery();
                    mc.CommandText = "Delete from ClientLineItems where (ClientID=" + this.ID + ")";
                    mc.ExecuteNonQuery();
                    mc.CommandText = "Delete from ClientUser where (ClientID=" + this.ID + ")";
                    mc.ExecuteNonQuery();
                    mc.CommandText = "Delete from Clients where (ID=" + this.ID + ")";
                    mc.ExecuteNonQuery();
                    mc.Commit();

                }
                catch (Exception)
                {
                    mc.RollBack();
                    DelStatus = false;
                    throw;
                }
                finally
                {
                    mc.Close();
                    mc.Dispose();
                }
                DelStatus = true;
            }
            else
            {
                throw new Exception("You cannot delete this client because he has some cases");
            }
            return DelStatus;
        }

        // Finds the ID by QBName without the company join that LoadByName uses. If several rows
        // match, the last one read wins. Returns false when there is no match.
        public virtual bool Load(string sQBName)
        {
            string strSql = "select ID From Clients  where QbName =@QBName";
            int sID = 0;
            using (IDataReader dr = DbTools.ExecuteReader(strSql,
            new SqlParameter[] {
				new SqlParameter("QbName", sQBName) 
			}, DataCon.ConnectionString)) { while (dr.Read()) { sID = dr.GetInt32(0); } }
            if (sID != 0)
            {
                return this.Load(sID);
            }
            else
            {
                return false;
            }
        }

       // BeginDbTxn takes dcon by ref, so a null dcon from Save() is handled there. The whole
       // body, including account creation and child saves, shares that transaction. Nothing is
       // written unless the object is dirty, but the transaction is still committed and 1 is
       // returned.
       public virtual int Save (DataCon dcon)
       {
           base.BeginDbTxn(ref dcon);
            bool NewClient = default(bool);
            int Cnt = 0;
            try
            {
                if ((this.dirty))
                {
                    if (string.IsNullOrEmpty(Name.Trim()))
                    {
                        throw new Exception("Empty Client Name is not allowed ,please enter the client name ");
                    }
                    // Counts same-name clients in the current company, joined through GetObjJoin,
                    // and leaves out this client's own row. For a new client ID is 0, so the check
                    // covers every row.
                    string strSql = "Select Count(ID) from Clients " + Sqls.GetObjJoin("ID", CompanyObjectType.Account) + " where Name=@name and CompanyID=" + Services.CurrentCompanyID + " and Clients.ID<>@id";
                    Cnt = 0;
                    object ReturnOBJ = DbTools.ExecuteScaller(strSql,
            new SqlParameter[] {
				new SqlParameter("name", Name), new SqlParameter("id", ID)
			}
           ,
           Dramelio.Data.DataCon.ConnectionString,dcon);
                    if (ReturnOBJ != null)
                    {
                        if (!(AConv.IsDBNull(ReturnOBJ)))
                            Cnt = (int)ReturnOBJ;
                    }
                    if (ID == 0)
                    {
                        NewClient = true;
                        if (Cnt > 0)
                        {
                            LastError = "There is a client with this Name , Duplication is not avaliable";
                            throw new Exception("There is a client with this Name , Duplication is not avaliable");
                        }
                        // A new client gets a receivable account first, and its AccountID becomes
                        // the client's ID, so client and account share one ID. The account code is
                        // built while ID is still 0, which gives "0--CL".
                        if (this.ID == 0)
                        {
                            Account aCC = AccountCollection.CreateObjectAccount(this.ID, Suffix, Name, this.ID + "--CL", DocumentType.Customer, ChartAccountType.Recievable, 0, 0,dcon);
                            this.ID = aCC.AccountID;
                        }
                    }
                    else
                    {
                        if (Cnt > 0)
                        {
                            LastError = "There is a client with this Name , Duplication is not avaliable";
                            throw new Exception("There is a client With This Name,Duplication is not avaliable");
                        }
                    }
                     // The base save runs after the ID is final, so the Clients row gets the
                     // account-derived ID.
                     base.Save(dcon);
                    if ((mClientUsers != null))
                    {
                        // Reading ClientUsers goes through its getter, which calls Load(ID) when
                        // the collection's ClientID differs from ID. The comparison is therefore
                        // made after any such reload. Users are saved only if they were accessed
                        // or created before.
                        if (ID == ClientUsers.ClientID)
                        {
                            ClientUsers.Save(ID,dcon);
                        }
                    }
                    if (_Items != null)
                    {
                        // SpecialItems.Save receives ID explicitly. This lets items created while
                        // the client was new, under ClientID 0, be saved under the new ID.
                        if (NewClient || ID == SpecialItems.ClientID)
                        {
                            SpecialItems.Save(dcon, ID);
                        }
                    }


                    // The billing address is saved only if it was touched, for example by the
                    // Email or Address setters. ItemID is set first so that it points at the
                    // possibly new ID.
                    if (this._BillAddress != null)
                    {
                        _BillAddress.ItemID = this.ID;
                        BillAddress.Save(ID, ContactInfoType.Client, AddressType.Billing, dcon);
                    }
                    // The shipping address is saved only when it was loaded and has a non-empty
                    // FullAddress.
                    if (this._ShippingAddress != null)
                    {
                        if (!(string.IsNullOrEmpty(ShippingAddress.FullAddress)))
                        {
                            ShippingAddress.Save(ID, ContactInfoType.Client, AddressType.Shipping, dcon);
                        }
                    }
                }
                base.CommitDbTxn();
                
                return 1;
            }
            catch (Exception  ex)
            {
                // Rolls back, records the message, stack trace and any inner exception in
                // LastError, and rethrows. EndDbTxn in finally runs on both paths.
                base.RollBackDbTxn(ex);
                LastError = ex.Message + "\n" + ex.StackTrace + "\n";
                if ((ex.InnerException != null))
                {
                    LastError = LastError + ex.InnerException.Message + "\n";
                    LastError = LastError + ex.InnerException.StackTrace + "\n";
                }
                throw;
                
            }
            finally { base.EndDbTxn(); }
            

        }

       // "And" is appended directly after the text from GetObjJoin, so the lookup stays limited to
       // the joined company objects. If several rows match, the last one read wins, and false
       // means no match.
       public virtual bool LoadByName(string sName)
        {
            string strSql = "select ID From Clients   " + Sqls.GetObjJoin("ID", CompanyObjectType.Account) + " And    Name =@Name";
            int sID = 0;
            using (IDataReader dr = DbTools.ExecuteReader(strSql,
            new SqlParameter[] {
				new SqlParameter("Name", sName) 
			}, DataCon.ConnectionString)) { while (dr.Read()) { sID = dr.GetInt32(0); } }
            if (sID != 0)
            {
                return this.Load(sID);
            }
            else
            {
                return false;
            }

        }

        // Returns true even when no row matches, and in that case the fields keep their earlier
        // values. Clearing the cached items, users and addresses makes their getters reload for
        // the new ID. _account and _CreditCards are left as they are.
        public virtual bool Load(int sID)
        {
            string strSql = Sqls.GetIt(SQPE.ClientsBase) + " where Clients.id=" + sID;
            using (IDataReader dr = DbTools.ExecuteReader(strSql, null, DataCon.ConnectionString))
            {
                while (dr.Read())
                {
                    Fill(dr);
                }
            }
            _Items = null;
            mClientUsers = null;
            _BillAddress = null;
            _ShippingAddress = null;
            return true;
        }

        // Passes null, so BeginDbTxn works without a caller connection.
        public virtual int Save()
        {
            return this.Save(null);
        }
        #endregion

        #region Properties
        private int _id;
        // The setter is protected. The ID is set only by the constructors, Fill and Save when it
        // takes the account ID.
        [DBField("ID", SqlDbType.Int, false, false)]
        public virtual int ID
        {
            get { return this._id; }
            protected set 
            { 
                this._id = value;

            }
        }

        private string _name;
        [DBField("Name", SqlDbType.VarChar, false, false )]
        public virtual string Name
        {
            get { return this._name; }
            set
            {

                this._name = value;
            }
        }

        private ClientType _clientType;
        [DBField("Type", SqlDbType.Int, false, false)]
        public virtual ClientType Type
        {
            get { return this._clientType; }
            set { this._clientType = value; }
        }

        private string _qbName;
        [DBField("QBName", SqlDbType.VarChar, false, false)]
        public virtual string QBName
        {
            get { return this._qbName; }
            set { this._qbName = value; }
        }

        private string _officialName;
        [DBField("OfficialName", SqlDbType.VarChar, false, false)]
        public virtual string OfficialName
        {
            get { return this._officialName; }
            set { this._officialName = value; }
        }

        private bool _active;
        [DBField("Active", SqlDbType.Bit, false, false)]
        public virtual bool Active
        {
            get { return this._active; }
            set { this._active = value; }
        }

        #endregion

        // The reader columns must come in this order from SQPE.ClientsBase: ID, Name, QBName,
        // Active, OfficialName, Type. QBName and OfficialName use "as string", so DBNull becomes
        // null. GetString and GetBoolean need non-NULL values.
        protected internal virtual void Fill(IDataReader reader)
        {
            ID = reader.GetInt32(0);
            Name = reader.GetString(1);
            QBName = reader[2] as string;
            Active = reader.GetBoolean(3);
            OfficialName = reader[4] as string;
            Type = ((ClientType)(reader.GetInt32(5)));
        }

        // Created from ID on first access and cached afterwards.
        public virtual Dramelio.CreditCards.CreditCardCollection CreditCards
        {
            get
            {
                if (_CreditCards == null)
                {
                    _CreditCards = new Dramelio.CreditCards.CreditCardCollection(this.ID);
                }
                return _CreditCards;
            }
            protected set { _CreditCards = value; }
        }

        // Runs a new count query on each read. It counts every Cases row for this client whatever
        // its status.
        public virtual int OpenedCases
        {
            get
            {
                int OpenedCasesCount = 0;
                IDataReader dr = DbTools.ExecuteReader("select Count(ID) as cnt from Cases where clientid =" + this.ID, null, DataCon.ConnectionString);
                using (dr) { while (dr.Read()) { OpenedCasesCount = dr.GetInt32(0); } }
                return OpenedCasesCount;
            }
        }

        // Never loaded from the database here. The getter only creates an empty collection.
        public virtual Dramelio.Order.JobCaseCollection Cases
        {
            get
            {
                if (_Cases == null)
                {
                    _Cases = new JobCaseCollection();
                }
                return _Cases;
            }
            protected set { _Cases = value; }
        }

        // An OfficialName that is empty or only whitespace falls back to Name.
        public virtual string PrintedName
        {
            get
            {
                if (string.IsNullOrEmpty(OfficialName.Trim()))
                {
                    return Name;
                }
                else
                {
                    return OfficialName;
                }
            }
        }

        // Created from ID on first access. Load clears it, and Save writes it under the current
        // ID.
        public virtual ClientLineItemCollection SpecialItems
        {
            get
            {
                if (_Items == null)
                {
                    _Items = new ClientLineItemCollection(this.ID);
                }
                return _Items;
            }
            protected set { _Items = value; }
        }

        private EmployeeCollection _salesPeople;
       public virtual EmployeeCollection SalesPeople
        {
            get
            {
                if (_salesPeople == null)
                {
                    _salesPeople = new EmployeeCollection();
                }
                return _salesPeople;
            }
            protected set { _salesPeople = value; }
        }

        private ClientUsers mClientUsers;

        // Unlike the other lazy properties, this one also reloads whenever ID no longer matches
        // the collection's ClientID, for example after Load or after Save gives a new client its
        // ID.
        public virtual ClientUsers ClientUsers
        {
            get
            {
                if (mClientUsers == null)
                {
                    mClientUsers = new ClientUsers(this);
                }
                if (ID != mClientUsers.ClientID)
                {
                    mClientUsers.Load(ID);
                }
                return mClientUsers;
            }
            protected set { mClientUsers = value; }
        }

        // These contact and address properties all forward to BillAddress. Reading or setting any
        // of them loads the billing address, and because it is then non-null, Save writes it.
        public virtual string Email
        {
            get { return this.BillAddress.Email; }
            set { this.BillAddress.Email = value; }
        }

        public virtual string Fax
        {
            get { return this.BillAddress.Fax; }
            set { this.BillAddress.Fax = value; }
        }

        public virtual string Phone
        {
            get { return this.BillAddress.Phone; }
            set { this.BillAddress.Phone = value; }
        }

        public virtual string Address1
        {
            get { return this.BillAddress.Addr1; }
            set { this.BillAddress.Addr1 = value; }
        }

        public virtual string Address2
        {
            get { return this.BillAddress.Addr2; }
            set { this.BillAddress.Addr2 = value; }
        }

        public virtual string Address3
        {
            get { return this.BillAddress.Addr3; }
            set { this.BillAddress.Addr3 = value; }
        }
        
        public virtual string Address4
        {
            get { return this.BillAddress.Addr4; }
            set { this.BillAddress.Addr4 = value; }
        }

        public virtual string Address5
        {
            get { return this.BillAddress.Addr5; }
            set { this.BillAddress.Addr5 = value; }
        }

        public virtual string City
        {
            get { return this.BillAddress.City; }
            set { this.BillAddress.City = value; }
        }

        public virtual string State
        {
            get { return this.BillAddress.State; }
            set { this.BillAddress.State = value; }
        }

        public virtual string Country 
        {
            get { return this.BillAddress.Country; }
            set { this.BillAddress.Country = value; }
        }

        public virtual string PostalCode 
        {
            get { return this.BillAddress.ZipCode; }
            set { this.BillAddress.ZipCode = value; }
        }

        // Loaded once through CurrentConnection from the base class, using the current ID. There
        // is no setter, and Load resets the field to force a reload.
        private Dramelio.Common.AddressBook _ShippingAddress; public virtual Dramelio.Common.AddressBook ShippingAddress
        {
            get
            {
                if (_ShippingAddress == null)
                {
                    this._ShippingAddress = new AddressBook();
                    _ShippingAddress.Load(this.ID, ContactInfoType.Client, AddressType.Shipping, this.CurrentConnection);
                }
                return _ShippingAddress;
            }
        }

        private Dramelio.Common.AddressBook _BillAddress;
      // Loaded like ShippingAddress, but for AddressType.Billing. The protected setter lets
      // derived code replace it.
      public virtual Dramelio.Common.AddressBook BillAddress
        {
            get
            {
                if (_BillAddress == null)
                {
                    this._BillAddress = new AddressBook();
                    _BillAddress.Load(this.ID, ContactInfoType.Client, AddressType.Billing, this.CurrentConnection);
                }
                return _BillAddress;
            }
            protected set { _BillAddress = value; }
        }

        public virtual string FullAddress
        {
            get { return this.BillAddress.FullAddress; }
        }

       // Loads the client whose name matches UserName through LoadByName. When no client matches,
       // the result has ID 0 and Name equal to UserName.
       public static Client AuthnicateClient(string UserName, string Password)
        {
           Dramelio.Clients.Client _client = new Client(UserName,true);
           return _client;

        }

    }
}
