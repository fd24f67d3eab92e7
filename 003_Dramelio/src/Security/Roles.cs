using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.Data.Tools;

namespace Dramelio.Security
{
    /// <summary>
    /// A collection of Securty rules
    /// </summary>
    public class Roles:GDataList<Role >
    {
        private static Dictionary<string, Roles> _CachedRules;
        private static readonly object _CacheLock = new object();
        readonly string _ParentObjectCode;
        GAObject _Parent;

        private readonly System.Collections.ArrayList removedList = new System.Collections.ArrayList();


        public Roles()
        {
        }
        public Roles(GAObject MyParent)
        {

            _Parent = MyParent;
        }
        /// <summary>
        /// Stores the parent object code; the parent object is loaded on demand
        /// </summary>
        /// <param name="MyParentObjectCode"></param>
        public Roles(string MyParentObjectCode)
        {
            _ParentObjectCode = MyParentObjectCode;
        }

        /// <summary>
        /// Holds a reference to the parent object
        /// </summary>
        public GAObject Pasrent
        {
            get
            {
                // The parent is built once from the code on first access and reused afterwards.
                if (_Parent == null && !string.IsNullOrEmpty(_ParentObjectCode))
                    _Parent = new GAObject(_ParentObjectCode);
                return _Parent;
            }
        }

        /// <summary>
        /// Outside a web request the cache is a static field; inside one it lives in the
        /// application state under "CrCachedRules", so the two never share entries.
        /// </summary>
        static Dictionary<string, Roles> CachedRules
        {
            get
            {
                if (System.Web.HttpContext.Current ==null )
                {
                    return _CachedRules ?? (_CachedRules =new Dictionary<string, Roles>());
                }

                if (System.Web.HttpContext.Current.Application["CrCachedRules"] == null)
                {
                    System.Web.HttpContext.Current.Application["CrCachedRules"] = new Dictionary<string, Roles>();
                }

                return (Dictionary<string, Roles>) System.Web.HttpContext.Current.Application["CrCachedRules"];
                
            }
            set
            {
                if (System.Web.HttpContext.Current == null)
                {
                    _CachedRules = value;
                    return;

                }
                System.Web.HttpContext.Current.Application["CrCachedRules"] = value;
            }
        }


        public virtual bool Dirty
        {
            get
            {
                foreach (Role  item in this)
	            {
		            if(item.dirty )
	                    return true;
	            }

                return false;
            }
        }

        /// <summary>
        /// Returns an instatce with all Security Roles
        /// Does Not Load Roles Attributes.
        /// </summary>
        /// <returns></returns>
        public static Roles GetRoles()
        {
            // The empty parent code means Pasrent stays null, because the getter only builds a
            // parent from a non-empty code.
            Roles Ret = new Roles("");

            using (IDataReader reader = DbTools.ExecuteReader(Sqls.GetIt(SQPE.SecuirtyRoleBase)))
            {
                while (reader.Read())
                {
                    Role r = new Role();
                    r.Fill(reader);
                    Ret.Add(r);
                }
            }

            return Ret;

        }

        /// <summary>
        /// Fll All object relevant roles.
        /// </summary>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetObjectRoles(bool ActiveOnly)
        {
            return GetObjectRoles("-1", ActiveOnly);
        }

        ///  <summary>
        /// Returns an instance with all Security rules from a specific role
        /// </summary>
        /// <param name="ObjectCode">Object Name</param>
        /// <remarks>use  "-1" to select all object roles</remarks>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetObjectRoles(string ObjectCode, bool ActiveOnly)
        {
            var sp = new SqlParameter[1];
            var query = Sqls.GetIt(SQPE.SecuirtyRoleWzAtt);

            // "-1" selects every role of object type from the base query, without attributes and
            // without the object code filter.
            if (ObjectCode =="-1")
            {
                query = Sqls.GetIt(SQPE.SecuirtyRoleBase) + "  where RoleType=" + (int)RoleType.GAObjects;

            }
            else
            {

            query += " where sor.ObjectCode=@ObjectCode";
            }

            if (ActiveOnly)
            {
                // The active filter is joined with "where" or "and" depending on whether the query
                // text already holds " where".
                if (query.ToLower().IndexOf(" where") == -1)
                    query += " where active=1";
                else
                    query += " and active=1";
            }

            sp[0] = new SqlParameter();
            sp[0].ParameterName = "objectcode";
            sp[0].Value = ObjectCode;

            SqlDataReader reader = (SqlDataReader) DbTools.ExecuteReader(query, sp);

            Roles r = new Roles();
            r.Fill(reader);
            return r;
        }


        private void Fill(IDataReader reader)
        {
            // Minus one is the sentinel for "no role read yet", so the first row always starts a
            // new Role.
            int PrvID = -1;
            Role pv = null;

            while (reader.Read())
            {
                // Rows arrive grouped by role id in column 0, so a new id starts a new Role and
                // each following row with the same id adds only another attribute; rows of one
                // role that are not contiguous yield duplicate Role entries.
                if (PrvID != reader.GetInt32(0))
                {
                    PrvID = reader.GetInt32(0);
                    pv = new Role();
                    pv.Fill(reader);
                    Add(pv);
                    RoleAttribute pa = new RoleAttribute();
                    pa.FillGlbl(reader);
                    // Roles with no attributes still come back as one row, whose attribute id is
                    // not positive; such rows create the Role but add no attribute.
                    if (pa.AttributeID > 0)
                        pv.AddAttribute(pa);
                }
                else
                {
                    RoleAttribute pa = new RoleAttribute();
                    pa.FillGlbl(reader);
                    if (pa.AttributeID > 0)
                        pv.AddAttribute(pa);


                }
            }
            // The reader is closed here, so callers hand it over and must not read from it
            // afterwards.
            reader.Close();
        }

        /// <summary>
        /// Gets all roles applied directly to a user..
        /// </summary>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetClientRole( bool ActiveOnly)
        {
            return GetClientRole(-1, ActiveOnly);
        }
        /// <summary>
        ///  Gets all roles applied directly to a user..
        /// </summary>
        /// <param name="ClientID"></param>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetClientRole( int ClientID, bool ActiveOnly)
        {

            // Zero means no client, so an empty list is returned without querying.
            if (ClientID == 0)
                return new Roles();

            string query = Sqls.GetIt(SQPE.SecuirtyRoleDistinct);

            // Minus one selects every role of client type rather than the roles of one client.
            if (ClientID == -1)
            {
                query = Sqls.GetIt(SQPE.SecuirtyRoleBase) + "  where RoleType=" + (int)RoleType.Clients;

            }
            else {
                // The client id is an int, so putting it straight into the text adds only digits
                // to the query.
                query += " where sor.ClientID=" + ClientID;
            }
            
            if (ActiveOnly)
            {
                if (query.ToLower().IndexOf(" where") == -1)
                    query += " where active=1";
                else
                    query += " and active=1";
            }

            SqlDataReader reader = (SqlDataReader) DbTools.ExecuteReader(query);

            Roles pv = new Roles();
            pv.Fill(reader);

            return pv;
        }

        /// <summary>
        /// gets all employeer roles
        /// </summary>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetEmployeeRole( bool ActiveOnly)
        {

            return GetEmployeeRole(-1, ActiveOnly);
        }
        /// <summary>
        /// The static field and the application-state dictionary used during web requests are
        /// cleared; the id argument is not used.
        /// </summary>
        internal static void ResetCache(int UsID)
        {
            lock (_CacheLock)
            {
                _CachedRules = null;
                CachedRules = null;
            }

        }
        /// <summary>
        /// Caches the role to a web cache Only when instance contains a value
        /// </summary>
        /// <param name="value"></param>
        static void SaveWebCache(  Dictionary<string, Roles> value)
        {
            if (System.Web.HttpContext.Current == null)
                return;

            System.Web.HttpContext.Current.Application["CrCachedRules"] = value;
        }
        /// <summary>
        /// Gets all Security Rules via combination of EmployeeID and ClientID's and Object Code
        /// </summary>
        /// <param name="EmployeeID"></param>
        /// <param name="ClientID"></param>
        /// <param name="ObjectCode"></param>
        /// <param name="action"></param>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetRoles(int EmployeeID, int ClientID, string ObjectCode, ActionType action, bool ActiveOnly)
        {
            // The cache key joins every input, so a call with ActiveOnly true and one with false
            // for the same ids use separate cached entries. For example employee 5, client 0,
            // object "Inv", action View, ActiveOnly true gives "5,0,Inv,View,True".
            string CacheID = EmployeeID + "," + ClientID + "," + ObjectCode + "," + action.ToString() + "," + ActiveOnly;

          // Cached instances are returned as is, so a caller that changes the returned list
          // changes what later callers get.
          lock (_CacheLock)
          {
          if (CachedRules.ContainsKey(CacheID))
          {
              return CachedRules[CacheID];
          }
          }

            string whereClient = "";

             string query =  Sqls.GetIt(SQPE.SecuirtyRoleDistinct);
               query += " where ";
               if (action!= ActionType.Unspesified )
                 query += " SrA.action=" + (int)action  + " and ";

                 query += "(";


                // With no employee, client or object there is nothing to filter on; an empty list
                // is returned and nothing is cached.
                if (EmployeeID == 0 && ClientID == 0 && string.IsNullOrEmpty(ObjectCode))
                {
                    return new Roles();
                }
                else
                {

                    // Ids of zero or below are left out of the filter, and the conditions are
                    // joined with "or", so a role matching any one of them is returned.
                    if (EmployeeID > 0)
                    {
                        if (whereClient.Length > 0)
                            whereClient += " or ";

                        whereClient += " EmployeeID=" + EmployeeID;
                    }


                    if (ClientID > 0)
                    {
                        if (whereClient.Length > 0)
                            whereClient += " or ";
                        whereClient += " clientid =" + ClientID;
                    }

                    // ObjectCode must not be null here, since only the all-empty case above
                    // returns early.
                    if (ObjectCode.Length > 0)
                    {
                        if (whereClient.Length > 0)
                            whereClient += " or ";

                        whereClient += " sor.objectcode =@objectCode  ";
                    }

                    // The closing bracket pairs with the one added before the conditions, so the
                    // action filter applies to every "or" branch.
                    whereClient += ")";


                    if (ActiveOnly)
                    {
                        whereClient += " and active=1 ";

                    }

                    query += whereClient   ;

                    string df = query;
                    SqlParameter[] sqlParams = new SqlParameter[1];
                    sqlParams[0] = new SqlParameter("objectcode", ObjectCode);
                    using (SqlDataReader rdr = (SqlDataReader)DbTools.ExecuteReader(df, sqlParams))
                    {




                        Roles Ret = new Roles();
                        Ret.Fill(rdr);

                        // Another request may have cached the same key since the check above;
                        // its entry is then replaced.
                        lock (_CacheLock)
                        {
                        CachedRules[CacheID] = Ret;

                        // Writing the dictionary back keeps the application-level entry pointing
                        // at the instance that now holds the new key.
                        SaveWebCache(CachedRules);
                        }

                        return Ret;
                        
                    }
                }




        }

        /// <summary>
        /// Gets all employee roles
        /// </summary>
        /// <param name="EmployeeID"></param>
        /// <param name="ActiveOnly"></param>
        /// <returns></returns>
        public static Roles GetEmployeeRole(int EmployeeID, bool ActiveOnly)
        {

            string query = Sqls.GetIt(SQPE.SecuirtyRoleDistinct);

            // Minus one selects every role of user type; the base query is checked for an existing
            // "where" before the type filter is appended.
            if (EmployeeID == -1)
            {
                query = Sqls.GetIt(SQPE.SecuirtyRoleBase);
                if (query.ToLower().IndexOf("where") == -1)
                {
                    query += "  where RoleType=" + (int)RoleType.User;
                }
                else {
                    query += "  and RoleType=" + (int)RoleType.User;
                }
            }
            else {
                query += " where sor.EmployeeID=" + EmployeeID;
            }


            if (ActiveOnly)
            {
                if (query.ToLower().IndexOf(" where") == -1)
                    query += " where active=1";
                else
                    query += " and active=1";
            }

            SqlDataReader reader = (SqlDataReader) DbTools.ExecuteReader(query);

            Roles pv = new Roles();
            pv.Fill(reader);

            return pv;
        }

        /// <summary>
        /// loads an instance with allsecurity rules
        /// </summary>
        /// <param name="RoleID"></param>
        public void Load(int RoleID)
        {
            DataTable dt = new DataTable();
            DbTools.Fill(ref dt, Sqls.GetIt(SQPE.SecuirtyRoleBase) + "  where RoleID=" + RoleID);

            // Base Clear is called directly, so the replaced roles are not recorded in the removed
            // list.
            base.Clear();

            foreach (DataRow row in dt.Rows)
            {
                Role pv = new Role();
                pv.Fill(row);

                Add(pv);
            }


        }

        /// <summary>
        /// Saves Porile items to DB
        /// </summary>
        public void Save()
        {
            // All roles are saved on one connection and committed together; if any save throws, no
            // commit is made and the connection is still closed.
            DataCon dcn = new DataCon();
            try
            {
                foreach (Role pv in this)
                {
                    pv.Save(dcn);
                }
                dcn.Commit();
            }
            catch (Exception)
            { throw; }
            finally
            {
                if (dcn != null)
                {
                    dcn.Close();
                    dcn.Dispose();

                }
            }

        }

        /// <summary>
        /// Removes an instance of A securty item
        /// </summary>
        /// <param name="item"></param>
        public virtual void Remove(Role  item)
        {
            // Removed roles are kept in removedList as well as dropped from the list.
            base.Remove(item);
            removedList.Add(item);

        }
        /// <summary>
        /// Removes an instance of a secutiry item by its indext
        /// </summary>
        /// <param name="Index"></param>
        public virtual void RemoveAt(int Index)
        {
            Role  item = this[Index];
            base.RemoveAt(Index);
            removedList.Add(item);
        }
        /// <summary>
        /// Clears out the base class
        /// </summary>
        public virtual void Clear()
        {
            // A copy is enumerated so that items can be removed from the list itself.
            foreach (Role  item in new List<Role>(this))
            {
                base.Remove(item);
                removedList.Add(item);
            }
        }

    }
}
