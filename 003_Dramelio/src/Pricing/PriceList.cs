using System;
using System.Linq;
using System.Text;
using Dramelio.Data;
using Dramelio.Common;
using Dramelio.Data.Attributes;
using System.Xml.Serialization;
using Dramelio.Companies;
using System.Data;
using System.ComponentModel;
using Dramelio.Data.Tools;
using System.Data.SqlClient;
using Dramelio.Common.Scheduler;
using Dramelio.Data.Extensions;
using Dramelio.Exceptions;


namespace Dramelio.Pricing
{
    /// <summary>
    /// this Class is inherted from companybusiness object Class which provide the connection environment in order to fetch data from database,
    /// the attribute "DBTable" indecate to the name of the application table in the database identfers the primary key.
    /// </summary>
    [Serializable, DBTable("PriceLists", new string[] { "PriceListID" }, "PriceListID"), XmlRoot("PriceLists")]
    public class PriceList : CompanyBusinessObject
    {
        #region
        // This is the status as read by Fill. It is used to block saving a system item.
        private ObjectStatus _org_status;
        #endregion
        #region PROPRITY
        /// <summary>
        /// the objectStatus defines the status of the object , for exampl the object can be active ,close ,deleted ,
        /// the data type of this proprity in the database is int ,
        /// it is defined by " DBField("Status", SqlDbType.Int, false)] "
        /// </summary>
        [DBField("Status", SqlDbType.Int, false)]
        public virtual ObjectStatus Status { get; set; }
        /// <summary>
        /// this proprity identifid that the PleaseList will be selected automaticly when selecting this client to generate an invoice , 
        /// and the data type of this proprity in the database is boolen ( bit ) and it is defined by " DBField("AutoSelect", SqlDbType.Bit, false)] "
        /// </summary>
        [DBField("AutoSelect", SqlDbType.Bit, false)]
        public virtual bool AutoSelect { get; set; }
        /// <summary>
        /// this proprity identifid the client that assign to this pricelist, in order to select the pricelist according this client , 
        /// the data type of this proprity is list of PriceListClient
        /// </summary>
        public virtual GList<PriceListClient> Clients
        {
            get
            {
                // The collection is created on first access, holding a stored list's client links,
                // and is never null for callers.
                if (_Clients == null)
                {
                    _Clients = new GList<PriceListClient>();
                    if (PriceListID != 0) LoadClients();
                }
                return _Clients;
            }
            protected set { _Clients = value; }
        }
        /// <summary>
        ///  the Name of the pricelist , 
        ///  the data type of this proprity in the database is string( VarChar ) and it is defined by " DBField("Name", SqlDbType.VarChar, false)] "
        /// </summary>
        [DBField("Name", SqlDbType.VarChar, false)]
        public virtual string Name { get; set; }
        /// <summary>
        /// the ID of the pricelist
        /// the data type of this proprity in the database is int and it is defined by " DBField("PriceListID", SqlDbType.Int, true)] "
        /// </summary>
        [Browsable(false), DBField("PriceListID", SqlDbType.Int, true)]
        public virtual int PriceListID { get; set; }
        /// <summary>
        /// the priority of the pricelist it identifid the priority of using the price list in order
        /// the data type of this proprity in the database is integer and it is defined by " DBField("Priority", SqlDbType.Int, false)] "
        /// </summary>
        [Browsable(false), DBField("Priority", SqlDbType.Int, false)]
        public virtual int Priority { get; set; }
        /// <summary>
        /// the schedule of the object which indentifid when the object preform the operation and in what time
        /// the data type of this propity is objectsceduale
        /// </summary>
        public ObjectScedule Schedule
        {
            get
            {
                // The schedule is rebuilt when PriceListID has changed since it was built, for
                // example after a new list gets its ID.
                if (_Scd == null ||_Scd.ObjectID!=PriceListID)
                {
                    _Scd = new ObjectScedule(PriceListID, ScdObjectType.PriceList, CurrentConnection);
                    if (_Scd.ObjectID != PriceListID)
                        _Scd.ObjectID = PriceListID;
                    if (_Scd.ObjectType != ScdObjectType.PriceList)
                        _Scd.ObjectType = ScdObjectType.PriceList;
                }

                _Scd.ObjectID = PriceListID;
                return _Scd;
            }
            protected set
            {
                _Scd = value;
            }
        }
        /// <summary>
        ///  AssignedTo identifis how the price list is assigned to client , i.e. it can be default pricelist , assign to clients , etc...
        ///  the data type of this propriy in the database is int  
        /// </summary>
        [DBField("AssignedTo", SqlDbType.Int, false)]
        public virtual PriceListAssignType AssignedTo { get; set; }
        /// <summary>
        ///  items contained in the pricelist, ( an item may be a product , service , Resale , asset , license ), 
        ///  the data type of this proprity is (Itemprice class) the class which related to the price list items
        /// </summary>
        public PriceListItemCollection Items
        {
            get
            {
                // Items are loaded on first access for the PriceListID current at that moment. A
                // later change of PriceListID does not reload them.
                if (_Items != null)
                    return _Items;
                _Items = new PriceListItemCollection();
                _Items.Load(this.PriceListID);
                return _Items;
            }
            protected set { _Items = value; }
        }
        #endregion
        private GList<PriceListClient> _Clients;
        private PriceListItemCollection _Items;
        private PriceListMinChargeCollection _MinCharges;
        // This is the assignment as read by Fill. It is compared with AssignedTo in Save.
        private PriceListAssignType _Org_AssignedTo;
        private ObjectScedule _Scd;

        public PriceList() :
            base()
        {
            Name = "";
            MyType = CompanyObjectType.PriceList;
        }
        public PriceList(int priceLID, bool fetch)
        {
            MyType = CompanyObjectType.PriceList;
            // With fetch false or an ID of 0, nothing is read and PriceListID is not assigned
            // here.
            if (priceLID != 0 && fetch)
            {
                this.PriceListID = priceLID;
                // Read through Fill, which keeps the assignment and status that Save checks.
                this.load(priceLID);
            }
        }

        [Browsable(true)]
        public PriceListMinChargeCollection MinCharges
        {
            get
            {
                if (_MinCharges == null)
                    _MinCharges = new PriceListMinChargeCollection(this, CurrentConnection);
                return _MinCharges;
            }
            protected set { _MinCharges = value; }
        }

        public virtual void load(int priceLID, DataCon dcon = null)
        {

            string sql = "Select name , PriceListId , Status , AssignedTo , Priority , AutoSelect From PriceLists where PriceListID = " + priceLID;

           using( IDataReader reader = DbTools.ExecuteReader( sql, Services.ConnectionString))
                while (reader.Read())
                    this.Fill(reader,false);


        }

        /// <summary>
        /// it send the quary selecting the clients related to this pricelist and fill the data it in clients collection
        /// </summary>
        private void LoadClients()
        {
            using (IDataReader reader = DbTools.ExecuteReader("Select * from ClientPriceLists where PriceListID=" + this.PriceListID , null, DataCon.ConnectionString ))
                while (reader.Read())
                {
                    PriceListClient pc = new PriceListClient();
                    pc.Fill(reader, false);
                    _Clients.Add(pc);
                }
        }
        private void SaveClients(DataCon dcn)
        {
            // The client links are replaced as a whole. Every row for this list is deleted, then
            // one row is inserted for each entry in _Clients. A null _Clients (never read or set)
            // leaves the stored rows as they are.
            if (_Clients == null )
                return;
            DbTools.ExecuteNonQuery("Delete from CLientPriceLists where PriceListID=" + this.PriceListID.ToString() , DataCon.ConnectionString, null, dcn);

            for (int i = 0; i <= _Clients.Count-1 ; i++)
            {
                PriceListClient C = _Clients[i];
                DbTools.ExecuteNonQuery("Insert Into   CLientPriceLists (PriceListID,ClientID ) Values( " + this.PriceListID + "," + C.ClientID + ")", DataCon.ConnectionString, null, dcn);
            }
        }
        public virtual int Save()
        {

            return Save(null);
        }
        public virtual int Save(DataCon dcn)
        {
            int rtv = 0;

            try
            {
                // Every write below uses dcn, so the list, schedule, client links, items and
                // minimum charges commit or roll back together.
                this.BeginDbTxn(ref dcn);
                if (this.dirty)
                {
                    // Both the loaded and the new AssignedTo are checked, so a stored default list
                    // cannot be edited and an existing list cannot be turned into the default. A
                    // new list with PriceListID 0 skips both checks.
                    if (PriceListID != 0 && (_Org_AssignedTo == PriceListAssignType.DefaultPriceList | this.AssignedTo == PriceListAssignType.DefaultPriceList))
                        throw new TORVARAExecption("You can not edit or change the default pricelist");
                    // _org_status is the status read by Fill, so setting Status to something else
                    // before saving does not get past this check.
                    if (PriceListID != 0 && _org_status == ObjectStatus.SystemItem)
                        throw new TORVARAExecption("You can not edit or change the default pricelist");

                    base.Save(dcn);
                    // The schedule is saved only if it was read or set, and only after base.Save.
                    // Its ObjectID is synced again so it matches PriceListID at that point.
                    if (_Scd != null)
                    {
                        if (_Scd.ObjectID != this.PriceListID)
                            _Scd.ObjectID = this.PriceListID;
                        _Scd.Save(dcn);
                    }
                }
                // Client links that were read or set are saved even when the list itself is not
                // dirty.
                SaveClients(dcn);
                // Items and minimum charges are saved only if their collections were built through
                // the getters or setters.
                if (this._Items != null)
                {
                    _Items.Save(this.PriceListID, dcn);
                }
                if (this._MinCharges != null)
                    _MinCharges.Save(dcn, this.PriceListID);

                this.CommitDbTxn();
            }
            catch (Exception e)
            {
                this.RollBackDbTxn(e);
                // The exception is rethrown after rollback, so any failure reaches the caller and
                // the return value is not reached.
                throw;
            }
            finally
            {
                this.EndDbTxn();
            }
            // Save returns 1 only when no exception was thrown.
            rtv = 1;
            return rtv;
        }
        /// <summary>
        ///  Delete all items contained within the current pricelist 
        /// </summary>
        public virtual void Delete()
        {
            foreach( PriceListClient C in this.Clients)
                DbTools.ExecuteNonQuery("Delete from CLientPriceLists where PriceListID=" + this.PriceListID , DataCon.ConnectionString);
            DbTools.ExecuteNonQuery("Delete from PriceListItems where PriceListID =" + this.PriceListID, DataCon.ConnectionString);
            base.Delete(null, "");
        }

        #region SharedMethods
        // The column order must match the select in load: name, PriceListId, Status, AssignedTo,
        // Priority, AutoSelect. This method hides the base Fill, so only calls made through a
        // PriceList reference reach it.
        internal new void Fill(IDataReader reader, bool CloseReader)
        {

            Name = reader.GetString(0);
            PriceListID = reader.GetInt32(1);
            Status = (ObjectStatus)reader.GetValue(2).ToInt();
            AssignedTo = (PriceListAssignType)reader.GetValue(3).ToInt();
            // This unboxing cast needs an int column. A NULL Priority fails here.
            Priority = (int)reader.GetValue(4);
            AutoSelect = reader.GetBoolean(5);
            // The loaded values are kept so Save can refuse changes to a default or system list.
            _Org_AssignedTo = this.AssignedTo;
            _org_status = this.Status;
            MarkClean();
        }

        // This uses today's date, the current time and no fixed price list.
        public static decimal GetPrice(int ClientID, int ItemID, int SubItemID, int Qty)
        {
            return GetPrice(ClientID, ItemID, SubItemID, System.DateTime.Today, System.DateTime.Now, Qty, 0);
        }
        public static decimal GetPrice(int ClientID, int ItemID, int SubItemID, int Qty, int PriceListID)
        {
                        return GetPrice(ClientID, ItemID, SubItemID, System.DateTime.Today, System.DateTime.Now, Qty, PriceListID);
        }
        public static decimal GetPrice(int ClientID,int ItemID ,int SubItemID, DateTime PriceDate, DateTime PriceTime, int Qty , int PriceListID)
        {
            DataCon  xcommand = new DataCon( DataCon.ConnectionString);
            decimal PriceValue;
            try
            {
                // With PriceListID 0 the procedure gets the date and time to pick the list. With a
                // fixed list, the date and time are not sent.
                if (PriceListID == 0)
                {
                    xcommand.Init("[dbo].[GetItemPrice]");
                    xcommand.Parameters.AddWithValue("@date", PriceDate);
                    xcommand.Parameters.AddWithValue("@time", PriceTime);
                }
                else
                {
                    xcommand.Init("[dbo].[GetItemPriceByPriceList]");
                    xcommand.Parameters.AddWithValue("@pricelistid" , PriceListID);
                }


    
                xcommand.Parameters.AddWithValue("@ItemID", ItemID);
                xcommand.Parameters.AddWithValue("@Qty", Qty );
                xcommand.Parameters.AddWithValue("@SubItemID", SubItemID);
                xcommand.Parameters.AddWithValue("@ClientID", ClientID);
                // The price comes back through an output parameter with scale 2. For example, a
                // price of 12.5 is returned as 12.50.
                xcommand.Parameters.AddWithValue("@Price", 0d);
                xcommand.Parameters["@Price"].SqlDbType = SqlDbType.Decimal;
                xcommand.Parameters["@Price"].DbType = DbType.Decimal;
                xcommand.Parameters["@Price"].Scale = 2;
                xcommand.Parameters.AddWithValue("@PriceType", "");
                xcommand.Parameters["@PriceType"].Size = 50;

                xcommand.CommandType = CommandType.StoredProcedure;


                xcommand.Parameters["@Price"].Direction = ParameterDirection.Output;
                xcommand.Parameters["@PriceType"].Direction = ParameterDirection.Output;
                xcommand.ExecuteScalar();
                PriceValue = xcommand.Parameters["@price"].Value.ToDecimal();
            }
            finally
            {
                // The connection is closed even when the procedure throws.
                xcommand.Close();
            }
            return PriceValue;
        }
        #endregion
    }
}
