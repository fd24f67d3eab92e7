using System;
using System.Collections.Generic;
using System.Data;

namespace Dramelio.Security
{
    public class RollAttributeCollection : System.Collections.Generic.List<RoleAttribute>
    {

        readonly Role _Parent;
        private readonly System.Collections.ArrayList removedList = new System.Collections.ArrayList();

        public RollAttributeCollection(Role MyParent)
        {
            _Parent = MyParent;

        }
        public Role Parent
        {
            get { return _Parent; }
        }

        public virtual bool Dirty
        {
            get
            {
                foreach (RoleAttribute item in this)
                {
                    if (item.dirty)
                        return true;
                }

                return false;
            }
        }

        /// <summary>
        /// Returns a subset of the Base class Nased on the Specified Action
        /// </summary>
        /// <param name="action"></param>
        /// <returns></returns>
        public RollAttributeCollection GetAttribute(ActionType action)
        {
            RollAttributeCollection coll = new RollAttributeCollection(_Parent);

            // The returned collection shares the same attribute objects, so changes to them show
            // in both collections.
            for (int i = 0; i <= Count - 1; i++)
            {
                if (this[i].Action == action)
                    coll.Add(this[i]);
            }

            return coll;
        }

        /// <summary>
        /// Loads all the attributes for a partiular role ID.
        /// </summary>
        /// <param name="RoleID"></param>
        public void Load(int RoleID)
        {
            // The reader is taken before the list is cleared, and the using block closes it even
            // if filling fails.
            IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select * from SecuirtyRoleAttributes where RoleID=" + RoleID);
            // Base Clear is called here, so reloading does not record the old attributes as
            // removed, and removals made before the reload are dropped with them.
            base.Clear();
            removedList.Clear();
            using (reader)
            {


                while (reader.Read())
                {
                    RoleAttribute pa = new RoleAttribute();
                    pa.Fill(reader);
                    Add(pa);
                }
            }
        }
        /// <summary>
        /// Clears Out the base class.
        /// </summary>
        public virtual void Clear()
        {
            // Iterating a copy lets items be removed from the list inside the loop.
            foreach (RoleAttribute item in ToArray())
            {
                base.Remove(item);
                removedList.Add(item);
            }

        }

        /// <summary>
        /// Removes 
        /// </summary>
        /// <param name="Index"></param>
        public virtual void RemoveAt(int Index)
        {
            RoleAttribute item = this[Index];
            base.RemoveAt(Index);
            removedList.Add(item);
        }

        /// <param name="item"></param>
        public virtual void Remove(RoleAttribute item)
        {
            base.Remove(item);
            removedList.Add(item);
        }

        /// <summary>
        /// Saves all role attributes.
        /// </summary>
        public void Save()
        {
            Save(null);
        }

        /// <summary>
        /// Saves all role attributes using the supplied datacon
        /// </summary>
        /// <param name="dcn"></param>
        public void Save(Dramelio.Data.DataCon dcn)
        {
            // A connection passed in belongs to the caller, who commits and closes it; only a
            // connection made here is committed and closed here.
            bool IsInTransaction = true;

            if (dcn == null)
            {
                dcn = new Dramelio.Data.DataCon(Dramelio.Data.DataCon.ConnectionString);
                IsInTransaction = false;
            }

            try {
                // Attributes taken out by Remove, RemoveAt or Clear are deleted first.
                foreach (RoleAttribute pa in removedList)
                    if (pa.AttributeID > 0) pa.Delete(dcn, "");
                removedList.Clear();

                foreach (RoleAttribute pa in this)
                {
                    // Each attribute takes the parent role's id before saving, so attributes
                    // loaded under another role id are saved under the parent's.
                    if (Parent != null)
                        pa.RoleID = this.Parent.RoleID;

                    pa.Save(dcn);
                }

                if (!IsInTransaction)
                    dcn.Commit();

            }
            catch (Exception )
            { throw; }
            finally
            {
                if (!IsInTransaction)
                {
                    dcn.Close();
                    dcn.Dispose();
                }
            }

        }
    }
}
