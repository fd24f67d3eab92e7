/*
 * Stores and loads POS dining tables that sit on a grid by ColumnIndex and RowIndex, belong to a
 * company, and find or open the orders (cases) on them. A table built with a positive id is loaded
 * at once: Load runs "Select *" and Fill copies the columns by position, then marks the object
 * clean. Save opens its own DataCon and commits it, while Save(dcon) writes only a dirty object,
 * through the base class, and then resets the table caches. The static GetNewJob methods call
 * stored procedures, first to create a client when one is needed and then to create the case, and
 * return it as a loaded POSOrder. The only static state is the cached default client.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using Dramelio.Data.Attributes;
using System.Drawing;
using System.Xml.Serialization;
using System.Data;
using Dramelio.Data.Tools;
using Dramelio.Order;
using Dramelio.Data;
using Dramelio.Data.Extensions;

namespace Dramelio.POS.Tables
{
    [Serializable()]
    [XmlRoot("Tables")]
    [DBTable("Tables", new string[] { "TableID" }, "TableID", "FillPricekey")]
    public  class Table : Dramelio.Companies.CompanyBusinessObject
    {
        public Table()
            : this(0)
        {

        }
        // A new table starts with an empty Name, not null. An id of zero or less leaves it
        // unsaved. The validation handler is attached after Load, so it is in place for any later
        // save.
        public Table(int tableID)
        {
            this.Name = "";
            if (tableID > 0)
            {
                this.Load(tableID);
            }
            this.ValidateObject += new ValidateEventHandler(Table_ValidateObject);
        }

        // Runs when the base class raises ValidateObject and fills only unset fields. CompanyID 0
        // becomes the current company, CreateDate MinValue becomes now, and CreatedBy 0 becomes
        // the current user. A loaded table keeps its stored creator and date when saved again.
        void Table_ValidateObject()
        {
            this.CompanyID = this.CompanyID == 0 ? Dramelio.Common.Services.CurrentCompanyID :  this.CompanyID;
            this.CreateDate = this.CreateDate == DateTime.MinValue ? DateTime.Now : this.CreateDate;
            this.CreatedBy = this.CreatedBy == 0 ? Dramelio.Common.Services.CurrentUser.ID : this.CreatedBy;
        }
        // One client shared by every Table and every TableType. GetDefaultClient sets it on its
        // first call and returns it from then on.
        private static Dramelio.Clients.Client defClient;

        #region Properties


        private int[] _CasesID;

        // A null backing array is replaced by an empty one, so callers can enumerate without a
        // null check. It has no DBField, so Fill never sets it and it is not stored.
        public virtual int[] CasesID
        {
            get
            {
                if (this._CasesID == null)
                {
                    this._CasesID = new int[] { };
                }

                return _CasesID;
            }

            set { _CasesID = value; }
        }


        private  int _ColumnIndex;

        [Dramelio.Data.Attributes.DBField("ColumnIndex", System.Data.SqlDbType.Int, false, false)]
        public virtual int ColumnIndex
        {
            get
            {
                return _ColumnIndex;
            }

            set { _ColumnIndex = value; }
        }


        private  DateTime _CreateDate;

        [Dramelio.Data.Attributes.DBField("CreateDate", System.Data.SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate
        {
            get
            {
                return _CreateDate;
            }

            set { _CreateDate = value; }
        }


        private  int _CreatedBy;

        [Dramelio.Data.Attributes.DBField("CreatedBy", System.Data.SqlDbType.Int, false, false)]
        public virtual int CreatedBy
        {
            get
            {
                return _CreatedBy;
            }

            set { _CreatedBy = value; }
        }
        private bool _HasWaitingCases;

        // Has no DBField and nothing in this class sets it. Only code in the same assembly or a
        // derived class can write it.
        public virtual bool HasWaitingCases
        {
            get { return _HasWaitingCases; }
            protected internal set { _HasWaitingCases = value; }
        } 


        private  int _RowIndex;

        [Dramelio.Data.Attributes.DBField("RowIndex", System.Data.SqlDbType.Int, false, false)]
        public virtual int RowIndex
        {
            get
            {
                return _RowIndex;
            }

            set { _RowIndex = value; }
        }


        private Dramelio.Common.ObjectStatus _Status;

        [Dramelio.Data.Attributes.DBField("Status", System.Data.SqlDbType.Int, false, false)]
        public virtual Dramelio.Common.ObjectStatus Status
        {
            get
            {
                return _Status;
            }

            set { _Status = value; }
        }


        private  int _PreferedPriceListID;

        [Dramelio.Data.Attributes.DBField("PreferedPriceListID", System.Data.SqlDbType.Int, true, false)]
        public virtual int PreferedPriceListID
        {
            get
            {
                return _PreferedPriceListID;
            }

            set { _PreferedPriceListID = value; }
        }


        private  int _TableID;

        [Dramelio.Data.Attributes.DBField("TableID", System.Data.SqlDbType.Int, false, false)]
        public virtual int TableID
        {
            get
            {
                return _TableID;
            }

            set { _TableID = value; }
        }


        private  string _TableName;

        // Stored in the TableName column, while the property itself is called Name.
        [Dramelio.Data.Attributes.DBField("TableName", System.Data.SqlDbType.VarChar, false, false)]
        public virtual string Name
        {
            get
            {
                return _TableName;
            }

            set { _TableName = value; }
        }

        // The name the table editor (TableDetail) binds the table's name by.
        public virtual string TableName { get { return Name; } set { Name = value; } }


        private  TableType _TableType;

        [Dramelio.Data.Attributes.DBField("TableType", System.Data.SqlDbType.Int, false, false)]
        public virtual TableType TableType
        {
            get
            {
                return _TableType;
            }

            set { _TableType = value; }
        }


        private int _CompanyID;

        [Dramelio.Data.Attributes.DBField("CompanyID", System.Data.SqlDbType.Int, false, false)]
        public virtual int CompanyID
        {
            get { return _CompanyID; }
            // Only this class or a subclass can set it. For a new table, Table_ValidateObject
            // fills it with the current company.
            protected set { _CompanyID = value; }
        }

        private Image _TableImage;
        // Has no DBField and Fill does not read it, so it exists only in memory.
        public virtual Image TableImage
        {
            get { return _TableImage; }
            set { _TableImage = value; }
        }

        #endregion

        #region Methods

        // Moves every row in Cases, CurrentCases and TableCaseExpenseTypes from this table to
        // NewTableID, then deletes this table's row. The moves come first so no case still points
        // at a table that is gone. An unsaved table (TableID 0) or a target of 0 throws before any
        // SQL runs.
        public virtual void Delete(int NewTableID)
        {
            try
            {
                if (this.TableID == 0) throw new Exception("This is a new table .you cannot delete it ");
                if (NewTableID == 0) throw new Exception("New Table ID cannot be zero");

                //Update Cases with Deleted TableID to new TableID
                DbTools.ExecuteNonQuery("Update Cases Set TableID = " + NewTableID + " Where TableID = " + this.TableID, Common.Services.ConnectionString);
                DbTools.ExecuteNonQuery("Update CurrentCases Set TableID = " + NewTableID + " Where TableID = " + this.TableID, Common.Services.ConnectionString);
                DbTools.ExecuteNonQuery("Update TableCaseExpenseTypes Set TableID = " + NewTableID + " Where TableID = " + this.TableID, Common.Services.ConnectionString);                         
                this.Delete(" Where TableID = " + this.TableID);

            }
            catch (Exception ex)
            {
                // An SqlException whose lower-cased message contains this text after its first
                // character becomes the generic "Invalid Table Selected." error. Every other
                // exception is rethrown unchanged.
                if (ex is System.Data.SqlClient.SqlException &&
                    ex.Message.ToLower().IndexOf("violiation") > 0)
                { throw new Exception("Invalid Table Selected."); }
                throw;
            }

        }


        // Columns are read by position, so the query must return them in this order: TableID,
        // ColumnIndex, RowIndex, TableType, TableName, CreateDate, CreatedBy, Status,
        // PreferedPriceListID. Load uses "Select *", so this is the column order the Tables table
        // must have.
        public virtual void Fill(IDataReader reader)
        {
            // GetInt32, GetString and GetDateTime need non-null values in TableID, TableName,
            // CreateDate and CreatedBy. The other columns go through ToInt.
            this.TableID = reader.GetInt32(0);
            this.ColumnIndex = reader.GetValue(1).ToInt();
            this.RowIndex = reader.GetValue(2).ToInt();
            this.TableType = (TableType)reader.GetValue(3).ToInt();
            this.Name = reader.GetString(4);
            this.CreateDate = reader.GetDateTime(5);
            this.CreatedBy = reader.GetInt32(6);
            this.Status = (Dramelio.Common.ObjectStatus)reader.GetValue(7).ToInt();
            this.PreferedPriceListID = reader.GetValue(8).ToInt();
            // Resets the dirty state the base class keeps. Save(dcon) then returns without writing
            // until the object is dirty again.
            this.MarkClean();

        }

        // Returns the ID from the first open (status 0) CurrentCases row for this table, or 0 when
        // there is none. The query has no ORDER BY, so with several open cases the one returned is
        // not fixed.
        public  int GetCurrentJobID()
        {
            int memoint = 0;
            using (IDataReader reader = DbTools.ExecuteReader("Select ID from CurrentCases where status=0  and TableID=" + this.TableID, null))
            {
                while (reader.Read())
                    return reader.GetInt32(0);
            }
            return memoint;
        }
        // Loads every open case on this table as a POSOrder while the reader is still open. With
        // no open case it returns an empty collection.
        public POSOrders GetCurrentJobs()
        {
            POSOrders orders = new POSOrders() ;

            using (IDataReader reader = DbTools.ExecuteReader("Select ID from CurrentCases where status = 0  and TableID=" + this.TableID ))
            {



                while (reader.Read())
                {
                    POSOrder order = POSOrderDataSource.Load(reader.GetInt32(0));
                    orders.Add(order);
                }
            }
            return orders;
        }
        // A parameterised form that takes any TableID object. A null id is sent as DBNull, and
        // "TableID=NULL" matches no rows under standard SQL null comparison, so the result is
        // empty.
        public static POSOrders GetCurrentJobs(object TableID)
        {
            POSOrders Cases = new POSOrders();
            using (IDataReader reader = DbTools.ExecuteReader("Select ID from CurrentCases where status = 0  and TableID=@TableID", new IDataParameter[] { new System.Data.SqlClient.SqlParameter("@TableID", TableID ?? DBNull.Value) }))
            {



                while (reader.Read())
                {

                    POSOrder c = POSOrderDataSource.Load(reader.GetInt32(0));


                    Cases.Add(c);
                }
            }
            return Cases;
        }
        // TbType matters only on the first call, when it goes into the new client's name and the
        // client is saved if it has no ID. Example: first called with one table type, a later call
        // with another type still returns the first type's client.
        public static Dramelio.Clients.Client GetDefaultClient(TableType TbType)
        {
            if (defClient != null )
                return defClient;

            defClient = new Dramelio.Clients.Client("DefaultClient " + TbType.ToString(), true);
            if (defClient.ID == 0) defClient.Save();

            return defClient;
        }



        // Uses the default client's ID and no new-client info, so GetNewJob skips the
        // CreateNewClient step.
        public static POSOrder GetNewJob(int GuestCount, int TableID, int PriceListID, TableType tbType, DataCon dcon)
        {
            return GetNewJob(GuestCount, TableID, PriceListID, tbType, GetDefaultClient(tbType).ID.ToInt(), null, dcon);
        }
        // Passes ClientID 0. GetNewJob then creates a client from NewClientInfo when it is not
        // null, or else sends ClientID 0 to CreateNewPOSCase.
        public static POSOrder GetNewJob(int GuestCount, int TableID, int PriceListID, TableType tbType, Dramelio.Common.AddressBook NewClientInfo,DataCon dcon)
        {
            return GetNewJob(GuestCount, TableID, PriceListID, tbType,0, NewClientInfo, dcon);
        }
        // With a null dcon this method opens, commits and closes its own connection. With a
        // caller's dcon it neither commits nor closes, and the caller owns the transaction. Either
        // way an error rolls the connection back and is rethrown.
        public static POSOrder GetNewJob(int GuestCount, int TableID, int PriceListID, TableType tbType, int ClientID,Dramelio.Common.AddressBook NewClientInfo,DataCon dcon)
        {
           int JobID=0;


           bool HasCon = true;
           if (dcon == null)
           {
               HasCon = false;
               dcon = new DataCon(Common.Services.ConnectionString);
           }
            try
            {
                dcon.CommandType = System.Data.CommandType.StoredProcedure;
                dcon.Parameters.Clear();

                // A client is created only when no ClientID was given and NewClientInfo is
                // present. Null address fields are sent as SqlString.Null.
                if (ClientID == 0 && NewClientInfo!=null)
                {
                dcon.CommandText = "dbo.CreateNewClient";

                dcon.Parameters.AddWithValue("Phone",NewClientInfo.Phone ==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.Phone);
                dcon.Parameters.AddWithValue("FirstName",NewClientInfo.FirstName==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.FirstName);
                dcon.Parameters.AddWithValue("MiddleName",NewClientInfo.MiddleName==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.MiddleName);
                dcon.Parameters.AddWithValue("LastName",NewClientInfo.LastName==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.LastName);
                dcon.Parameters.AddWithValue("City",NewClientInfo.City==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.City);
                dcon.Parameters.AddWithValue("State",NewClientInfo.State==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.State);
                dcon.Parameters.AddWithValue("Zip",NewClientInfo.ZipCode==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.ZipCode);
                dcon.Parameters.AddWithValue("Addr1",NewClientInfo.Addr1==null?System.Data.SqlTypes.SqlString.Null:NewClientInfo.Addr1);
                dcon.Parameters.AddWithValue("CreateByID",Common.Services.CurrentUser.ID);
                dcon.Parameters.AddWithValue("ClientID",ClientID);

                // ClientID must be the last parameter added, because the last parameter is the one
                // marked as output. The procedure's returned id replaces ClientID for the case
                // step below.
                dcon.Parameters[dcon.Parameters.Count - 1].Direction = ParameterDirection.Output;
                dcon.ExecuteNonQuery();
                ClientID = Dramelio.Data.AConv.ToInt(dcon.Parameters["ClientID"].Value);
                }

                 // Clears the client parameters so they are not sent to CreateNewPOSCase.
                 dcon.Parameters.Clear();

                dcon.CommandText = "dbo.CreateNewPOSCase";

                dcon.Parameters.AddWithValue("TableID",TableID);
                dcon.Parameters.AddWithValue("PriceListID",PriceListID);
                dcon.Parameters.AddWithValue("GuestCount",GuestCount);
                dcon.Parameters.AddWithValue("ClientID",ClientID );
                dcon.Parameters.AddWithValue("CompanyID",Common.Services.CurrentCompanyID);
                dcon.Parameters.AddWithValue("mxID",100);
                // This marks mxID as output because it is the last parameter at this point.
                // CreatorID is added after it, so adding parameters before this line would move
                // the output mark.
                dcon.Parameters[dcon.Parameters.Count - 1].Direction = ParameterDirection.Output;
                dcon.Parameters.AddWithValue("CreatorID", Common.Services.CurrentUser.ID);




                dcon.ExecuteNonQuery();
                // The new case id is read back from the mxID output parameter.
                JobID = AConv.ToInt(dcon.Parameters["mxID"].Value);

                if (!HasCon)
                    dcon.Commit();

                Dramelio.Logging.LogItems.Add("Creating New Case For " + GuestCount + " On Table:" + TableID, ActionType.Add,  JobID);
            }
            catch (Exception)
            {
                // Also rolls back a caller's connection, so the caller's earlier work in that
                // transaction is undone too.
                dcon.RollBack();  
                throw  ;
            }
            finally
            {
                if (!HasCon)            
                dcon.Close();
            }



            // With a caller's connection the case is not yet committed, so it is loaded on that
            // same connection. Otherwise it was committed above and a plain Load is used.
            if (HasCon)
                return  POSOrderDataSource.Load(JobID,dcon);
            else
                return POSOrderDataSource.Load(JobID);

        }
        // Counts the table's Cases rows with status 0 or 8 and maps the count: 0 gives Closed, 1
        // gives Opened, and more gives MultiCases. For example, 3 such cases return MultiCases.
        // COUNT is never negative, so the fall-through to Closed only runs if no row is read.
        public  Dramelio.Order.CaseStatus GetTableStatus()
        {
            string sql = "Select Count(ID) from Cases where (status =   0  or status = 8) and TableID=" + this.TableID;
            using (IDataReader reader = DbTools.ExecuteReader(sql))
            {
                while (reader.Read())
                {
                    int ux = reader.GetInt32 (0);
                    switch (ux)
                    {
                        case 0: { return  Dramelio.Order.CaseStatus.Closed;}
                        case 1: { return Dramelio.Order.CaseStatus.Opened; }
                        default :      
                            if (ux > 1)
                           return Dramelio.Order.CaseStatus.MultiCases; 
                     break;
                    } 
                }
                return CaseStatus.Closed ;
            }
        }

        // A TableID of 0 skips the query. If no row matches, the object is left as it was. If
        // several rows match, the last one read wins.
        public virtual bool Load(int TableID)
        {
            bool result = false;


            if (TableID == 0)
                return result;

            using (IDataReader reader = DbTools.ExecuteReader("Select * from Tables Where TableID=" + TableID))
            {
                while (reader.Read())
                    this.Fill(reader);
            }

            return result;
        }

        // Picks the row at the given grid cell from the rows that the GetObjJoin join returns for
        // company table objects.
        public virtual bool Load(int ColumnIndex, int RowIndex, int CompanyID)
        {
            bool result = false;
            using (IDataReader reader = DbTools.ExecuteReader("Select * from Tables  " + Common.SQLS.Sqls.GetObjJoin("TableID", Companies.CompanyObjectType.Tables) + " and   ColumnIndex=" + ColumnIndex + " and RowIndex=" + RowIndex))
            {
                while (reader.Read())
                    this.Fill(reader);
            }

            return result;
        }

        // Runs Save(dcon) inside its own connection, commits on success, and rolls back and
        // rethrows on failure.
        public virtual bool Save()
        {
            bool result = false;

            DataCon dcon = new DataCon();
            try
            {
                Save(dcon);
                dcon.Commit();
            }
            catch (Exception ex)
            {
                dcon.RollBack();
                throw ex;
            }




            return result;
        }
        // A clean object returns at once without touching the database or the caches.
        public virtual bool Save(DataCon dcon)
        {
            bool result = false;
            if (!this.dirty)
                return result;

            // MyType is set before base.Save so the base class saves the row as a Tables company
            // object.
            this.MyType = Dramelio.Companies.CompanyObjectType.Tables;
            base.Save(dcon);
            // Clears the cached "tables" entry and the TablesMaxCount item, so later reads reload
            // the tables, and tells the table layouts (home map, layout editor) to rebuild.
            if (CacheManger.Objs.ContainsKey("tables"))
                CacheManger.Objs.Remove("tables");
           
                Common.Caching.CacheStorage.ResetItem(Common.Caching.CacheItemStatusType.TablesMaxCount);
                Common.Caching.CacheStorage.ResetItem(Common.Caching.CacheItemStatusType.Table, true);


            return result;
        }

        #endregion

    }
}
