/*
 * Holds one extended rule of an employee group, mapped to the ExtenedGpRuleItems table with ID as
 * key. Every setter raises the base dirty flag only when the new value differs, so assigning an
 * unchanged value leaves the object clean. Fill copies a DataRow into the properties. The two
 * ToString overloads return the rule name or an empty string, based on the expiry and validity
 * checks, and in one overload also on a limit check.
 */
using System;

using System.Data;
using Dramelio.Data.Attributes;
namespace Dramelio.Model.Employees.Groups
{
    [Serializable()]
    [DBTable("ExtenedGpRuleItems", new System.String[] { "ID" }, "ID")]
    public class ExtendedGroupRuleItem : TORVARABase
    {
        [ DBField("GroupID", System.Data.SqlDbType.Int, false)]
        public virtual int GroupID
        {
            get
            {
                return mGroupID;
            }
            set
            {
                if (value != mGroupID)
                {
                    this.dirty = true;
                }
                mGroupID = value;
            }
        }
        [DBField("ID", System.Data.SqlDbType.Int, false, false)]
        public virtual int ID
        {
            get
            {
                return _ID;
            }
            set
            {
                if (value != _ID)
                {
                    this.dirty = true;
                }
                _ID = value;
            }
        }
        [ DBField("Name", System.Data.SqlDbType.VarChar, false)]
        public virtual string RuleName
        {
            get
            {
                return mRuleName;
            }
            set
            {
                if (value != mRuleName)
                {
                    this.dirty = true;
                }
                mRuleName = value;
            }

        }
        [ DBField("Valid", System.Data.SqlDbType.Bit, false)]
        public virtual bool Valid
        {
            get
            {
                return mValid;
            }
            set
            {
                if (value != mValid)
                {
                    this.dirty = true;
                }
                mValid = value;
            }
        }
        [ DBField("Expireable", System.Data.SqlDbType.Bit, false)]
        public virtual bool Expireable
        {
            get
            {
                return mExpireable;
            }
            set
            {
                if (value != mExpireable)
                {
                    this.dirty = true;
                }
                mExpireable = value;
            }

        }
        [ DBField("ExpireDate", System.Data.SqlDbType.DateTime, false)]
        public virtual System.DateTime ExpDate
        {
            get
            {
                return mExpDate;
            }
            set
            {
                if (value != mExpDate)
                {
                    dirty = true;
                }
                mExpDate = value;
            }

        }

        [ DBField("Limit", System.Data.SqlDbType.Decimal, false)]
        public virtual decimal Limit
        {
            get
            {
                return mLimit;
            }
            set
            {
                if (value != mLimit)
                {
                    dirty = true;
                }
                mLimit = value;
            }

        }
        // Returns an empty string when any check fails: the item is Expireable and today is still
        // before ExpDate, CurrentLimit exceeds Limit, or Valid is false. Otherwise the name gets a
        // trailing space so results can be joined. With Limit 100, a CurrentLimit of 80 or 100
        // gives 'Name ', while 150 gives ''.
        public virtual string ToString(decimal CurrentLimit)
        {
            string strEmpty = "";

            if ((System.DateTime.Today < ExpDate && this.Expireable) ||
                CurrentLimit > this.Limit || this.Valid == false)
            {
                return strEmpty;
            }
            return this.RuleName + " ";

        }
        // Runs the same expiry and validity checks without the limit check, and adds no trailing
        // space.
        public override string ToString()
        {
            string strEmpty = "";
            
            if (System.DateTime.Today < ExpDate && this.Expireable)
            {
                return strEmpty;
            }
            if (this.Valid == false)
            {
                return strEmpty;
            }
            return this.RuleName;

        }

        // Column names are read as written, including lower-case 'limit'. GroupID is not read from
        // the row and keeps its prior value. Each assignment goes through a setter, so any value
        // that differs from the current one marks the object dirty.
        protected internal virtual void Fill(System.Data.DataRow Dr)
        {
          RuleName= (string )Dr["Name"];
          Limit=(decimal)Dr["limit"];
          ID=(int)Dr["ID"];
          Valid=(bool)Dr["Valid"];
          ExpDate = (DateTime)Dr["ExpireDate"];
          Expireable = (bool)Dr["Expireable"];
               
         }
        
           
        
        public ExtendedGroupRuleItem()
        {
        }

        // Because ExpDate defaults to today, a new expireable item passes the expiry check, since
        // today is not before itself. Valid defaults to false, so both ToString overloads return
        // an empty string until it is set.
        private int mGroupID = 0;
        private int _ID = 0;
        private string mRuleName="";
        private bool mValid=false;
        private bool mExpireable=false;
        private DateTime mExpDate=DateTime.Today;
        private decimal mLimit=0;
    }
}
