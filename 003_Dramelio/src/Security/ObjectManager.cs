/*
 * Maps security objects to the SecuirtyObjects table and keeps the set of them that belongs to a
 * role. GAObject tracks changes through the dirty flag set in its setters and loads its Roles
 * lazily. GAObjectCollection loads a role's objects from SecuirtyRoles, queues removed objects in
 * removedList, and applies those deletions together with saves of the remaining objects in Save.
 * Removals reach the database only through Save.
 */
using Dramelio.Security;
using System.Collections.Generic;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using System.Data.SqlClient;
using System.Data;

namespace Dramelio.Security
{
    [System.Serializable]
    [DBTable("SecuirtyObjects", new string[] { "ObjectCode" }, "", "FillPricekey")]
    [System.Xml.Serialization.XmlRootAttribute("SecuirtyObjects")]
    public class GAObject : TORVARABase
    {

        private string _ObjectCode;
        [DBField("ObjectCode", SqlDbType.VarChar, false, false)]
        public virtual string ObjectCode
        {
            get { return _ObjectCode; }
            set
            {
                // The flag is set only when the value actually changes, so assigning the same code
                // leaves it as it was.
                if (_ObjectCode != value) dirty = true;
                _ObjectCode = value;
            }
        }

        #region CSCI Attributes
        private string _ObjectName;
        // The column is declared VarChar to match the string property.
        [DBField("ObjectName", SqlDbType.VarChar, false, false)]
        public virtual string ObjectName
        {
            get { return _ObjectName; }
            set
            {
                if (_ObjectName != value) dirty = true;
                _ObjectName = value;
            }
        }
        #endregion
        
         
        private Roles _objecRoles = null;
        // The first read creates Roles with this object as owner and loads it with ObjectCode
        // converted by AConv.ToInt. Later reads return the cached instance, and derived classes
        // can replace it through the setter.
        public virtual Roles Roles
        {
            get
            {
                if (_objecRoles == null)
                {
                    _objecRoles = new Roles(this);
                    _objecRoles.Load(Data.AConv.ToInt(_ObjectCode));
                }
                return _objecRoles;
            }
            protected set
            {
                _objecRoles = value;
            }
        }

        public GAObject()
        {
            _ObjectName = "";
        }
        // ObjectName is not preset here, unlike in the parameterless constructor, and is left to
        // Load.
        public GAObject(string objectCode)
        {
            Load(objectCode);
        }

        // Sets ObjectCode before the load, which then works on this instance. The bool from
        // GABaseExtenstion.Load is passed through unchanged.
        public virtual bool Load(string SecuirtyObjectCode)
        {
            ObjectCode = SecuirtyObjectCode;
            return Data.GABaseExtenstion.Load(this);
        }

        // Declared protected internal and new, which lets the static GetObjects call it on each
        // new object.
        protected internal new virtual void Fill(System.Data.IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
        }
    }

    public class GAObjectCollection : List<GAObject>
    {
        /// <summary>
        /// Null for the collection returned by GetObjects.
        /// </summary>
        private readonly Role _Parent;
        public Role Parent
        {
            get { return _Parent; }
        }

        /// <summary>
        /// Holds objects removed since the last Load or Save until Save deletes them.
        /// </summary>
        private readonly System.Collections.ArrayList removedList = new System.Collections.ArrayList();

        public GAObjectCollection(Role MyParent)
        {
            _Parent = MyParent;
        }

        /// <summary>
        /// True when any contained object is dirty. Pending removals alone do not make it true.
        /// </summary>
        public virtual bool Dirty
        {
            get
            {
                foreach (GAObject item in this)
                {
                    if (item.dirty) return true;
                }
                return false;
            }
        }

        public static GAObjectCollection GetObjects()
        {
            GAObjectCollection _SecObjs = new GAObjectCollection(null);
            // Each Fill is passed false so the reader stays open for the next row, and the using
            // block disposes it at the end.
            using (IDataReader reader = DbTools.ExecuteReader("Select * from SecuirtyObjects", null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    GAObject _Secobj = new GAObject();
                    _Secobj.Fill(reader, false);
                    _SecObjs.Add(_Secobj);
                }
            }

            return _SecObjs;
        }

        /// <summary>
        /// The role ID is concatenated into the SQL as an int. base.Clear bypasses the overridden
        /// Clear, so reloading does not fill removedList, and removals made before the reload are
        /// dropped with it. Each object runs its own query.
        /// </summary>
        public void Load(int SecuirtyRoleID)
        {
            DataTable dt = new DataTable();
            DbTools.Fill(ref dt, "Select ObjectID from SecuirtyRoles where RoleID=" + SecuirtyRoleID, DataCon.ConnectionString);
            base.Clear();
            removedList.Clear();
            foreach (DataRow dr in dt.Rows)
            {
                GAObject _gaobj = new GAObject();
                // The string cast throws if ObjectID is DBNull or not a string.
                _gaobj.Load((string)dr["ObjectID"]);
                this.Add(_gaobj);
            }

        }

        /// <summary>
        /// All saves share one DataCon and are committed together. Any failure skips Commit and
        /// rethrows, and the connection is always closed. Objects taken out by Remove, RemoveAt or
        /// Clear are deleted first.
        /// </summary>
        public void Save()
        {
            DataCon dc = new DataCon();
            try
            {
                try {
                    foreach (GAObject item in removedList)
                        item.Delete(dc, "");
                    removedList.Clear();

                    foreach (GAObject item in this)
                    {
                        item.Save(dc);
                    }
                    dc.Commit();
                }
                catch (System.Exception) {
                    throw;
                }
            }
            finally
            {
                if (dc != null)
                {
                    dc.Close();
                    dc.Dispose();
                }
            }
        }

        /// <summary>
        /// Because this method and its siblings are declared new, calls made through a
        /// List&lt;GAObject&gt; reference go to List's own methods and do not queue anything. The
        /// item is queued for deletion whether or not it was in the list.
        /// </summary>
        public new virtual void Remove(GAObject item)
        {
            base.Remove(item);
            removedList.Add(item);
        }

        /// <summary>
        /// The item is read before it is removed so it can be queued. An index out of range throws
        /// before anything changes.
        /// </summary>
        public new virtual void RemoveAt(int Index)
        {
            GAObject bTxn = base[Index];
            base.RemoveAt(Index);
            removedList.Add(bTxn);
        }

        public new virtual void Clear()
        {
            // Iterates over a ToArray copy because removing items while enumerating the list
            // itself would throw.
            foreach (GAObject item in this.ToArray())
            {
                base.Remove(item);
                removedList.Add(item);
            }
        }
    }
}
