/*
 * Holds one schedule row for an object, as the ObjectsScedule table maps it through the DBTable
 * and DBField attributes, and decides whether that object is available at the current moment. Load
 * reads the row matching an object id and type and copies its columns into the properties through
 * Fill. The comma-separated WeekDays text is parsed lazily into WkDayList, and Save writes that
 * list back into WeekDays before the base class persists the row. IsAvaNow and ToString both read
 * the same date, time and weekday properties, and treat DateTime.MinValue as "not set".
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data;
using System.Xml.Serialization;
using System.Web;
using System.Xml.Schema;
using System.ComponentModel;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Data.Extensions;

namespace Dramelio.Common.Scheduler
{
    [Serializable]
    [DBTable("ObjectsScedule", new[] { "ObjectScdID" }, "ObjectScdID")]
    [XmlRoot("ObjectScedule")]
    public class ObjectScedule : TORVARABase
    {
        private int _ObjectID;

        private int _ObjectScdID;
        private WeekDaysCollection _WkDayList;
        private ScdObjectType _ObjectType;

        // Passing 0 as the id skips Load, so the instance starts with default values.
        public ObjectScedule() : this(0, ScdObjectType.Unspesified) { }

        // A Load only happens for positive ids; the connection, if given, is handed on so the read
        // can join an existing transaction.
        public ObjectScedule(int ObjID, ScdObjectType ObjType, DataCon dcn = null)
        {
            if (ObjID > 0)
            {
                Load(ObjID, ObjType, dcn);      
            }
             
            ValidateObject += OnValidateObject;
        }

        private void OnValidateObject()
        {

        }

        [DBField("ObjectID", SqlDbType.Int, false)]
        public virtual int ObjectID
        {
            get { return _ObjectID; }
            set { _ObjectID = value;}
        }

        [DBField("ObjectScdID", SqlDbType.Int, false)]
        public virtual int ObjectScdID
        {
            get { return _ObjectScdID; }
            set { _ObjectScdID = value; }
        }

        [DBField("ObjectType", SqlDbType.Int, false)]
        public virtual ScdObjectType ObjectType
        {
            get { return _ObjectType; }
            set { _ObjectType = value; }
        }

        private DateTime _AvaDate;
        [DBField("AvaDate", SqlDbType.DateTime, true)]
        public virtual DateTime AvaDate
        {
            get { return _AvaDate; }
            set { _AvaDate = value; }
        }

        private DateTime _ExpDate;
        [DBField("ExpDate", SqlDbType.DateTime, true)]
        public virtual DateTime ExpDate
        {
            get { return _ExpDate; }
            set { _ExpDate = value; }
        }

        private DateTime _StartTime;
        [DBField("StartTime", SqlDbType.DateTime, true)]
        public virtual DateTime StartTime
        {
            get { return _StartTime; }
            set { _StartTime = value; }
        }

        private string _WeekDays;
        [DBField("WeekDays", SqlDbType.NVarChar, true)]
        [Browsable(false)]
        public virtual string WeekDays
        {
            get { return _WeekDays; }
            set { _WeekDays = value; }
        }

        private DateTime _EndTime;
        [DBField("EndTime", SqlDbType.DateTime, true)]
        public virtual DateTime EndTime
        {
            get { return _EndTime; }
            set { _EndTime = value; }
        }

        // Built on first access and then cached, so a later change to WeekDays is not parsed
        // again; Save relies on this list, not the raw string. Entries that fail Enum.Parse stay
        // as All and are dropped with real All entries, and repeats are skipped, so
        // "Monday,Foo,,Monday" gives just [Monday].
        public WeekDaysCollection WkDayList
        {
            get
            {
                if (_WkDayList == null)
                {
                    _WkDayList = new WeekDaysCollection();
                    if (!string.IsNullOrEmpty(WeekDays))
                    {
                        string[] days = WeekDays.Split(new[] { Convert.ToChar(",") }, StringSplitOptions.RemoveEmptyEntries);
                        for (int i = 0; i <= days.Length - 1; i++)
                        {
                            WeekDayType dt = WeekDayType.All;
                            try
                            {
                                dt = (WeekDayType)Enum.Parse(typeof(WeekDayType), days[i]);
                            }
                            catch (Exception)
                            {
                            }
                            if (dt != WeekDayType.All)
                            {
                                bool found = false;
                                foreach(WeekDayType dto in _WkDayList)
                                {
                                    if (dto == dt)
                                    {
                                        found = true;
                                        break;
                                    }
                                }
                                 if (!found)
                                    {
                                        _WkDayList.Add(dt);
                                    }
                            }
                        }
                    }
                }
                return _WkDayList;
            }
        }

        // Each bound is checked only when it differs from DateTime.MinValue, and any failed bound
        // returns false at once.
        public virtual bool IsAvaNow
        {
            get
            {
                
                //check availability
                if (AvaDate != DateTime.MinValue)
                {
                    if (DateTime.Now < AvaDate)
                    {
                        return false;
                    }
                }
                //check expiry
                if (ExpDate != DateTime.MinValue)
                {
                    if (DateTime.Now > ExpDate)
                    {
                        return false;
                    }
                }

                // StartTime and EndTime count only as a time of day: the hour, minute and second
                // are placed on today's date before comparing. For example, with StartTime 09:00
                // and EndTime 17:00, a call at 18:30 builds today 17:00 as the end, finds now
                // later, and returns false.
                if (StartTime != DateTime.MinValue)
                {
                    DateTime dt = new DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, StartTime.Hour,StartTime.Minute, StartTime.Second);
                    if (DateTime.Now < dt)
                    {
                        
                        return false;
                    }
                }

                if (EndTime != DateTime.MinValue)
                    {
                        DateTime et = new DateTime(DateTime.Now.Year, DateTime.Now.Month, DateTime.Now.Day, EndTime.Hour, EndTime.Minute, EndTime.Second);
                        if (DateTime.Now > et)
                        {
                            
                            return false;
                        }
                    }
                
                // An empty list means any weekday passes. Otherwise an All entry passes every day,
                // and other entries match through a numeric cast to DayOfWeek, so the check
                // depends on each WeekDayType value equalling the DayOfWeek number of its day.
                if (WkDayList.Count > 0)
                {
                    bool canContinue = false;
                    foreach (WeekDayType day in WkDayList)
                    {
                        if (day == WeekDayType.All)
                        {
                            canContinue = true;
                            break;
                        }
                        else if (DateTime.Now.DayOfWeek == (DayOfWeek)day)
                        {
                            canContinue = true;
                            break;
                        }
                    }
                    if (!canContinue)
                    {
                        
                        return false;
                    }
                }
                return true;
            }
        }

        // Filters on both the object id and the object type. When several rows match, Fill runs
        // for each one, so the values from the last row read are kept; with no match, the
        // properties keep their current values. Always returns true, and any error is rethrown
        // after the rollback.
        internal bool Load(int ObjID, ScdObjectType ObjType, DataCon dcon)
        {
            string str = "Select * from ObjectsScedule ";
            str += " where objectid=" + ObjID + " and ObjectType=" + (int)ObjType;
            try
            {
                // The connection is passed by reference so the base class can supply one; Commit
                // or RollBack and then EndDbTxn in finally close the transaction on every path.
                base.BeginDbTxn(ref dcon);
                using (IDataReader reader = DbTools.ExecuteReader(str, null, Services.ConnectionString, dcon))
                {
                    while (reader.Read())
                    {
                        Fill(reader);
                    }
                }
                base.CommitDbTxn();
            }
            catch (Exception ex)
            {
                base.RollBackDbTxn(ex);
                throw;
            }
            finally
            {
                base.EndDbTxn();
            }
            return true;
        }

        // Reads columns by position, so it requires the table's column order to be ObjectID,
        // ObjectType, AvaDate, ExpDate, StartTime, EndTime, WeekDays, ObjectScdID. Null columns in
        // positions 2 to 6 leave the current value in place, while positions 0, 1 and 7 are read
        // without a null check.
        internal void Fill(IDataReader reader)
        {
            ObjectID= reader.GetInt32(0);
             this.ObjectType = (ScdObjectType)reader.GetValue(1).ToInt();
            if (!reader.IsDBNull(2))
            {
                AvaDate = reader.GetDateTime(2);
            }
            if (!reader.IsDBNull(3))
            {
                ExpDate = reader.GetDateTime(3);
            }
            if (!reader.IsDBNull(4))
            {
                StartTime = reader.GetDateTime(4);
            }
            if (!reader.IsDBNull(5))
            {
                EndTime = reader.GetDateTime(5);
            }
            if (!reader.IsDBNull(6))
            {
                WeekDays = reader.GetString(6);
            }
            ObjectScdID = reader.GetInt32(7);
            
        }
                      
        public virtual int Save()
        {
            return Save(null);
        }

        // Returns 1 whenever no exception escapes; a failure is rolled back and rethrown.
        internal int Save(DataCon dcn)
        {
            try
            {
                base.BeginDbTxn(ref dcn);
                // The list is written back first so that base.Save stores the current weekdays.
                // ToString(true) leaves a trailing comma, such as "Monday,Friday,", which the
                // parser absorbs through RemoveEmptyEntries; an empty list gives null.
                WeekDays = WkDayList.ToString(true);

                base.Save(dcn);

                base.CommitDbTxn();
            }
            catch (Exception ex)
            {
                base.RollBackDbTxn(ex);
                throw;
            }
            finally
            {
                base.EndDbTxn();
            }
            return 1;
        }
         
        // Appends only the parts that are set, for example " From <date>" followed by a newline
        // and "Monday,Friday", and then adds the "Scheduled" prefix.
        public override string ToString()
        {
            string str = "";
            
            if (this.AvaDate != DateTime.MinValue)
            {
                str += " From " + this.AvaDate.ToShortDateString();
            }
            if (this.ExpDate != DateTime.MinValue)
            { 
                str += " To " + this.ExpDate.ToShortDateString();
            }
            if (this.StartTime != DateTime.MinValue)
            {
                str += " From " + this.StartTime.ToShortTimeString();
            }
            if (this.EndTime != DateTime.MinValue)
            {
                str += " to " + this.EndTime.ToShortTimeString();
            }
            if (WkDayList.Count > 0)
            {
               str += "\n" + WkDayList.ToString();
            }

            if (!string.IsNullOrEmpty(str))
            {
                str = "Scheduled" + str;
            }
            else
            {
                // Nothing is set, so there are no date, time or weekday limits.
                str = "Scheduled For All Days";
            }
            return str;
        }

        
    }

    /// <summary>
    /// A list of weekdays that serialises itself as comma-separated enum names, always leaving out
    /// All entries.
    /// </summary>
    public class WeekDaysCollection : List<WeekDayType>
    {
        public override string ToString()
        {
            string str = null;
            // The Aggregate seed is null, so an empty or All-only list returns null instead of an
            // empty string; otherwise null plus "Monday," gives "Monday,", and the trailing comma
            // is then removed.
            str = this.Where(d => d != WeekDayType.All).Aggregate(str, (current, d) => current + (d + ",").ToString());
            if (str != null && str.EndsWith(","))
            {
                str = str.Substring(0, str.Length - 1);
            }
            return str;
        }

        /// <summary>
        /// The parameter value is ignored. This form keeps the trailing comma and is the one Save
        /// uses to write WeekDays.
        /// </summary>
        public string ToString(bool ValueOnly)
        {
            string str = null;
            str = this.Where(d => d != WeekDayType.All).Aggregate(str, (current, d) => current + (d + ",")); 
            return str;
        }
    }
}
