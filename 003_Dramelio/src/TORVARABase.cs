/*
 * Base for business objects over GaBase. It re-exposes the data handler, the dirty flag and
 * UpdateField as virtual members, and funnels type-based authorization checks into one string-code
 * overload. It also offers helpers that fill the object from one query row or run work on a
 * supplied or self-owned connection. A private pair of methods checks a property's value against a
 * RoleAttribute's upper and lower limits.
 */
using System;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.ComponentModel;
using Dramelio.Interfaces;
using Dramelio.Security;

namespace Dramelio
{
    [Serializable]
    public abstract class TORVARABase : GaBase , IBusinessObject, IDbChanges, IGaBase
    {
        string _LastError;
        int clid = 0;

        public virtual string LastError 
        { 
            get { return _LastError; } 
            set { _LastError = value; } 
        }

        public virtual int CrClientID
        {
            get
            {
                return clid;
            }
            set
            {
                clid = value;
            }
        }

        /// <summary>
        /// Hides the base member with new and maps it to DataHandler, so both names read and set
        /// the same connection.
        /// </summary>
        public virtual new DataCon DBContext
        {
            get
            {
                return DataHandler;
            }

            set
            {
                DataHandler = value;
            }
        }

        [Browsable(false)]
        public virtual new bool dirty
        {
            get
            {
                return base.dirty;
            }

            set
            {
                base.dirty = value;
            }
        }

        public virtual  void AuthorizationCheck(ActionType action, Type ObjectType)
        {
            // Passes the type's Name as the object code and -1 as the ObjectID when no object is
            // given.
            AuthorizationCheck(action, ObjectType.Name, -1);
        }

        public virtual void AuthorizationCheck(ActionType action, Type ObjectType , int ObjectID)
        {
            AuthorizationCheck(action, ObjectType.Name,ObjectID);
        }

        public virtual void AuthorizationCheck(ActionType action, string ObjectCode, int ObjectID)
        {
        }
        public virtual new void  UpdateField(string fldname, object value)
        {
              base.UpdateField (fldname , value);
        }

        public virtual new void UpdateField(string fldname, object value, DataCon dcn)
        {
            base.UpdateField(fldname, value, dcn);
        }

        /// <summary>
        /// Fills the object through fill from the first row the query returns (on dcon when
        /// given); false when there is none.
        /// </summary>
        protected bool LoadRow(Action<IDataReader> fill, DataCon dcon, string sql, params IDataParameter[] parms)
        {
            using (IDataReader reader = DbTools.ExecuteReader(sql, parms, DataCon.ConnectionString, dcon))
            {
                // Only the first row is used; the using block disposes the reader on every path.
                if (!reader.Read()) return false;
                fill(reader);
                return true;
            }
        }

        /// <summary>
        /// Runs work on dcon; with none, on a connection of its own, committed when work ends
        /// without an error and closed (which rolls back what was not committed).
        /// </summary>
        protected T OnConnection<T>(DataCon dcon, Func<DataCon, T> work)
        {
            // A connection passed in is neither committed nor closed here; its owner does that.
            if (dcon != null) return work(dcon);
            dcon = new DataCon(DataCon.ConnectionString);
            try
            {
                T ret = work(dcon);
                dcon.Commit();
                return ret;
            }
            finally
            {
                dcon.Close();
            }
        }

        protected void OnConnection(DataCon dcon, Action<DataCon> work)
        {
            // Wraps the action as a function that returns 0, so both overloads share one
            // commit-and-close path.
            OnConnection(dcon, c => { work(c); return 0; });
        }

        private void CheckNullablity(RoleAttribute att, PropertyDescriptor prop)
        {
            object val = prop.GetValue(this);
            // Non-string values are passed as their string form; null stays null.
            CheckNullablity(att, prop.Name, val == null ? null : val.ToString(), prop.PropertyType);
        }

        private void CheckNullablity(RoleAttribute att, string propName, string propValue, Type propType)
        {
            // A null type falls back to string, so the limits are converted to strings before the
            // comparison.
            if (propType == null)
                propType = typeof(string);

            object val;

            if (att.LimitValue != null)
            {
                // The limit is first converted to the property's type, then both sides are
                // compared as doubles. For example, a value that reads as 12 against a LimitValue
                // of 10 throws "... cannot be greater then 10".
                val = Convert.ChangeType(att.LimitValue, propType);
                if (AConv.ToDouble(propValue) > AConv.ToDouble(val))
                {
                        throw (new Exception(propName + " cannot be greater then " + val.ToString()));
                }
            }

            if (att.MinValue != null)
            {
                // MinValue works the same way as a lower bound. It is checked after the upper one,
                // so a value that breaks both reports the upper limit.
                val = Convert.ChangeType(att.MinValue, propType);
                if (AConv.ToDouble(propValue) < AConv.ToDouble(val))
                {
                    throw (new Exception(propName + " cannot be less than " + val.ToString()));
                }

            }
        }

    }
}
