/*
 * Maps two security tables to objects through DBTable and DBField attributes: RoleAttribute holds
 * one permission grant of a role, and RoleObject links a role to an employee, a client or an
 * object code. RoleObjectCollection loads the links of one role by RoleID and tracks the links
 * taken out through its own Remove. Its Save deletes those links first and then writes the rest
 * under the parent role's RoleID.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Model.Employees;

namespace Dramelio.Security
{
    /// <summary>
    /// One grant of a role: whether the action on the object (ObjectCode, a type name) is allowed
    /// (Valid), with optional limits on the value.
    /// </summary>
    [Serializable]
    [XmlRoot("SecuirtyRoleAttributes")]
    [DBTable("SecuirtyRoleAttributes", new string[] { "AttributeID" }, "AttributeID", "FillPricekey", true)]
    public class RoleAttribute : TORVARABase
    {
        public RoleAttribute()
        {
            // ObjectCode is mapped as a column that does not allow null, so a new grant starts
            // with empty text rather than null.
            ObjectCode = "";
        }

        // Only the class and its subclasses can set the key, so callers cannot assign it.
        [DBField("AttributeID", SqlDbType.Int, false, false)]
        public virtual int AttributeID { get; protected set; }

        [DBField("RoleID", SqlDbType.Int, false, false)]
        public virtual int RoleID { get; set; }

        [DBField("Action", SqlDbType.Int, false, false)]
        public virtual ActionType Action { get; set; }

        [DBField("ObjectCode", SqlDbType.VarChar, false, false)]
        public virtual string ObjectCode { get; set; }

        [DBField("Valid", SqlDbType.Bit, false, false)]
        public virtual bool Valid { get; set; }

        [DBField("CheckType", SqlDbType.Int, false, false)]
        public virtual RoleCheckType CheckType { get; set; }

        [DBField("LimitValue", SqlDbType.VarChar, true, false)]
        public virtual string LimitValue { get; set; }

        [DBField("MinValue", SqlDbType.VarChar, true, false)]
        public virtual string MinValue { get; set; }

        [DBField("UseLoggedIn", SqlDbType.Bit, false, false)]
        public virtual bool UseLoggedIn { get; set; }

        // Declared with new, so it hides the base Fill rather than overriding it; a call through a
        // base-typed reference runs the base method directly.
        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }

        /// <summary>
        /// Fills from a role query joined to its attributes; a role without attributes leaves
        /// AttributeID at 0.
        /// </summary>
        public virtual void FillGlbl(IDataReader reader)
        {
            // Column names are matched without regard to case, so a column named roleid in the
            // query still fills RoleID.
            Dictionary<string, int> columns = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);
            // The loop walks from the last column to the first, so when a joined query returns two
            // columns with the same name, the lower index is written last and the first occurrence
            // wins.
            for (int i = reader.FieldCount - 1; i >= 0; i--) columns[reader.GetName(i)] = i;
            // A mapped field that has no column in the reader is not touched and keeps its current
            // value.
            foreach (KeyValuePair<string, DBField> kv in gType.DataColumns)
                if (columns.ContainsKey(kv.Key)) kv.Value.SetValue(this, reader.GetValue(columns[kv.Key]));
            MarkClean();
        }

        public virtual int Save()
        {
            // Passes a null DataCon to the Save overload that takes one.
            return Save(null);
        }
    }

    /// <summary>
    /// Gives a role to an employee, a client or an object (SecuirtyObjectRoles).
    /// </summary>
    [Serializable]
    [DBTable("SecuirtyObjectRoles", new string[] { "ID" }, "ID", "FillPricekey", true)]
    public class RoleObject : TORVARABase
    {
        // Load uses this name to build its select, so it must match the name in the DBTable
        // attribute.
        internal const string TableName = "SecuirtyObjectRoles";

        [DBField("ID", SqlDbType.Int, false, false)]
        public virtual int RoleObjectID { get; protected set; }

        [DBField("RoleID", SqlDbType.Int, false, false)]
        public virtual int RoleID { get; set; }

        [DBField("EmployeeID", SqlDbType.Int, true, false)]
        public virtual int EmployeeID { get; set; }

        [DBField("ClientID", SqlDbType.Int, true, false)]
        public virtual int ClientID { get; set; }

        [DBField("ObjectCode", SqlDbType.VarChar, true, false)]
        public virtual string ObjectCode { get; set; }

        // When EmployeeID is 0, an empty name is returned without any lookup.
        public virtual string EmployeeName { get { return EmployeeID == 0 ? "" : EmployeeCollection.GetUserName(EmployeeID); } }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }
    }

    [Serializable]
    public class RoleObjectCollection : List<RoleObject>
    {
        readonly Role _parent;
        /// <summary>
        /// Holds the links taken out through Remove until the next Save deletes them.
        /// </summary>
        readonly List<RoleObject> _removed = new List<RoleObject>();

        /// <summary>
        /// Parent may be null; in that case Save leaves each link's RoleID as it is.
        /// </summary>
        public RoleObjectCollection(Role Parent)
        {
            _parent = Parent;
        }

        public void LoadClients(int RoleID)
        {
            // For RoleID 5 this runs "Select * from SecuirtyObjectRoles Where RoleID=5 and
            // ClientID > 0".
            Load("RoleID=" + RoleID + " and ClientID > 0");
        }

        public void LoadEmployees(int RoleID)
        {
            Load("RoleID=" + RoleID + " and EmployeeID > 0");
        }

        void Load(string condition)
        {
            // The list is cleared first, so a second load replaces the earlier rows instead of
            // adding to them.
            Clear();
            using (IDataReader reader = DbTools.ExecuteReader("Select * from " + RoleObject.TableName + " Where " + condition, null, DataCon.ConnectionString))
                while (reader.Read())
                {
                    RoleObject ro = new RoleObject();
                    ro.Fill(reader);
                    Add(ro);
                }
        }

        public new bool Remove(RoleObject item)
        {
            // Remove is declared with new, so RemoveAt, RemoveAll or a call through a
            // List<RoleObject> reference skips this tracking, and Save will not delete those rows.
            _removed.Add(item);
            return base.Remove(item);
        }

        /// <summary>
        /// Writes the added and changed links and deletes the removed ones.
        /// </summary>
        public void Save(DataCon dcon)
        {
            // A link with RoleObjectID 0 has no row yet, so it is dropped without a delete.
            foreach (RoleObject ro in _removed)
                if (ro.RoleObjectID > 0) ro.Delete(dcon, "");
            // Cleared so that a second Save does not delete the same rows again.
            _removed.Clear();
            foreach (RoleObject ro in this)
            {
                // Copying the parent's RoleID here lets links added before the role itself was
                // saved pick up the role's ID.
                if (_parent != null) ro.RoleID = _parent.RoleID;
                ro.Save(dcon);
            }
        }
    }
}
