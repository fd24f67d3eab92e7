/*
 * Persists a security role row (id, active flag, name and type) through the CompanyBusinessObject
 * base and exposes its client links, employee links, attributes and objects as collections that
 * are created and filled on first use. Building a Role with an id runs Load, which fetches the row
 * with a WHERE clause and then loads the role's attributes. Save checks authorization only when
 * some role already grants Save on this type. It then writes the row and each child collection
 * that has been instantiated, and finally resets the role cache.
 */
using System;
using System.Text;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Security;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Financial;
using System.Xml.Serialization;
using System.ComponentModel;
using Dramelio.Companies;

namespace Dramelio.Security
{
    [Serializable]
    [DBTable("SecuirtyRoles", new string[] { "RoleID" }, "RoleID", "FillPricekey")]
    [XmlRoot("SecuirtyRoles")]
    public class Role : CompanyBusinessObject
    {

        //! member RoleClients
        private RoleObjectCollection _RoleClients;
        //! member RoleEmployees
        private RoleObjectCollection _RoleEmployees;
        //! member Objects
        private GAObjectCollection _objects;
        //! RoleID 
        [Browsable(true)]
        [DBField("RoleID", SqlDbType.Int, false, false)]
        public virtual int RoleID { get { return this.roid; } set { this.roid = value; } }
        private int roid;
        //! Active 
        [DBField("Active", SqlDbType.BigInt, false, false)]
        public virtual bool Active { get { return this.actv; } set { this.actv = value; } }
        private bool actv;
        //! RoleName 
        [DBField("RoleName", SqlDbType.NVarChar, false, false)]
        public virtual string RoleName { get { return this.ronm; } set { this.ronm = value; } }
        private string ronm;
        //! RoleType 
        [DBField("RoleType", SqlDbType.Int, false, false)]
        [Browsable(true)]
        public virtual Dramelio.Security.RoleType RoleType { get { return this._RoleType; } set { this._RoleType = value; } }
        private Dramelio.Security.RoleType _RoleType;
        //! member RoleClients
        public virtual RoleObjectCollection RoleClients { get {if(_RoleClients==null){ _RoleClients = new RoleObjectCollection(null) ; _RoleClients.LoadClients(this.RoleID); } return _RoleClients; } protected set { _RoleClients = value; } }

        //! member RoleEmployees
        public virtual RoleObjectCollection RoleEmployees { get {if(_RoleEmployees==null){ _RoleEmployees = new RoleObjectCollection(this); _RoleEmployees.LoadEmployees(this.RoleID);} return _RoleEmployees; } protected set { _RoleEmployees = value; } }

        //! member Attributes
        public virtual RollAttributeCollection Attributes { get { if(_attruibutes==null){ _attruibutes=new RollAttributeCollection(this); _attruibutes.Load(this.RoleID); } return _attruibutes; } protected set { _attruibutes = value; } }

        //! member Objects
        public virtual GAObjectCollection Objects { get { return this._objects=this._objects?? new GAObjectCollection(this); } protected set { _objects = value; } }

        //! Construct an empty instance
        public Role()
            : this(0)
        {
        }

        //! A field to store role related attribute for this role.
        private RollAttributeCollection _attruibutes = null;


        //! add a role attribute
        protected internal virtual void AddAttribute(RoleAttribute roat)
        {
            // The field is filled directly rather than through the Attributes getter, so adding to
            // a role with no attributes yet builds an empty collection instead of first loading
            // from the database.
            this._attruibutes=this._attruibutes?? new RollAttributeCollection(this);
            this._attruibutes.Add(roat); 
        }

        //! Construct an instance with initialization
        public Role(int RoleID)
            : base()
        {
            this.MyType = CompanyObjectType.SecuirtyRoles;
            this.RoleName = "";
            // A new role is active (rights are read from active roles only); a loaded one keeps
            // its own state.
            this.Active = true;
            // Even the parameterless constructor passes 0 here, so every new instance queries with
            // "Where RoleID=0" and also loads attributes for that id.
            this.Load(RoleID);
        }


        //! Create a new Role Object 
       public virtual RoleObject NewRoleObject(int EmployeeID, int ClientID)
        {

            // The link takes whatever RoleID the role holds now, and it is only returned: it is
            // not added to RoleClients or RoleEmployees.
            RoleObject ro = new RoleObject{RoleID= this.RoleID, ClientID = ClientID, EmployeeID = EmployeeID};

            return ro;

        }

        //! fill object with data
        public virtual void Fill(IDataReader reader)
        {
            // Ordinal reads require the query to select columns in exactly this order: id, active,
            // name, type. MarkClean runs only after every setter.
            this.RoleID = reader.GetInt32(0);
            this.Active = reader.GetBoolean(1);
            this.RoleName = reader.GetString(2);
            this.RoleType = (Dramelio.Security.RoleType)reader.GetInt32(3);
            this.MarkClean();
        }

        //! fill object with data
        public virtual void Fill(DataRow reader)
        {
            // Columns are read by name, and each cast throws InvalidCastException if the column
            // holds DBNull.
            this.RoleID = (int)reader["RoleId"];
            this.Active = (bool)reader["Active"];
            this.RoleName = (string)reader["RoleName"];
            this.RoleType = (Dramelio.Security.RoleType)reader["roleType"];
            this.MarkClean();
        }

        //! Load object from database with primary key(s)
        public virtual bool Load(int SecuirtyRoleID)
        {
            // The id is an int, so the clause is only digits, e.g. Load(7) builds " Where
            // RoleID=7". Attributes are loaded whatever the base load returns, using the RoleID
            // property as it stands after that load.
            bool rt = base.Load(" Where RoleID=" + SecuirtyRoleID);
            this.Attributes.Load(RoleID); // load all related attribute
            return rt;
        }

        //! Save object with automatically connection
        public virtual bool Save()
        {
            return this.Save(null);
        }
        //! check if admin role exists
        private bool IsRoleAdminFound()
        {
            // Any role granting Save on this class's type name makes the count nonzero. With none,
            // Save skips the authorization check, so roles can be written before any rights exist.
            var roles = Roles.GetRoles(0, 0, this.GetType().Name, ActionType.Save, true);
            return roles.Count != 0;
            
        }

        //! Save object with given Connection
        public virtual bool Save(DataCon dcon)
        {
            if (this.IsRoleAdminFound())
            this.AuthorizationCheck(ActionType.Save, this.GetType());
            base.Save(dcon);
            // The fields are tested instead of the properties because the getters would create and
            // load a collection from the database only to save it. Collections never touched are
            // not written.
            if (this._attruibutes != null)
                this.Attributes.Save(dcon);
            if (this._RoleClients != null)
                this._RoleClients.Save(dcon);
            if (this._RoleEmployees != null)
                this._RoleEmployees.Save(dcon);

            // The cache is reset only after the row and all child collections are saved, so later
            // rights lookups read the new state.
            Roles.ResetCache(0);

            return true;

        }

    }
}
