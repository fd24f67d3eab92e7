/*
 * Represents one audit entry and writes it to LogActions. Every constructor chains to the
 * seven-argument one, which fills in the current user and the current time. GetSQL builds the
 * INSERT, and Save runs it with the log text passed as a parameter, then marks the entry saved.
 * March compares two entries without regard to time or case.
 */
using System;
using System.Web;
using Dramelio.Data;

namespace Dramelio.Logging
{
    [Serializable]
    public struct LogItem
    {
        readonly private ActionType _Action;
        private DateTime _ActionTime;
        readonly private int _CaseID;
        private string _IPAddress;
        private string _Log;
        readonly private string _MachineName;
        readonly private int _ObjectID;
        readonly private GADocumentType _ObjectType;
        readonly private int _UserID;
        /// <summary>
        /// Set after a successful Save, and Save returns at once for a marked item. Because LogItem
        /// is a struct, only the copy that Save ran on is marked.
        /// </summary>
        public bool ISSaved;

        public LogItem(string Log, ActionType Action, int CaseID)
            : this(0, Log, Action, 0, GADocumentType.Unspesified, CaseID, DateTime.MinValue)
        {
        }

        public LogItem(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType)
            : this(0, Log, Action, ObjectID, ObjectType, 0, DateTime.MinValue)
        {
        }

        public LogItem(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType, int CaseID)
            : this(0, Log, Action, ObjectID, ObjectType, CaseID, DateTime.MinValue)
        {
        }

        public LogItem(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType, int CaseID, DateTime ActionTime)
            : this(0, Log, Action, ObjectID, ObjectType, CaseID, ActionTime)
        {
        }

        /// <summary>
        /// A zero UserID becomes the current user's ID, and DateTime.MinValue becomes the current
        /// time. The machine name is captured here, but the IP address is read only when GetSQL
        /// runs.
        /// </summary>
        public LogItem(
            int UserID, string Log, ActionType Action, int ObjectID, GADocumentType ObjectType, int CaseID, DateTime ActionTime)
        {
            if (UserID == 0)
            {
                UserID = Common.Services.CurrentUser.ID;
            }
            _UserID = UserID;
            _Log = Log;
            _Action = Action;
            _ObjectID = ObjectID;
            _ObjectType = ObjectType;
            _CaseID = CaseID;
            if (ActionTime == DateTime.MinValue)
            {
                ActionTime = DateTime.Now;
            }
            _ActionTime = ActionTime;
            _IPAddress = "";
            _MachineName = Environment.MachineName;
            ISSaved = false;
        }

        /// <summary>
        /// The constructor never leaves MinValue, so this fallback only applies to a
        /// default-initialised LogItem.
        /// </summary>
        public DateTime ActionTime
        {
            get
            {
                if (_ActionTime == DateTime.MinValue)
                {
                    _ActionTime = DateTime.Now;
                }
                return _ActionTime;
            }
        }

        private string MachineName
        {
            get
            {
                return _MachineName;
            }
        }

        /// <summary>
        /// Reads the client address from the current HTTP request on each call; outside a web
        /// request it is empty.
        /// </summary>
        private string IPAddress
        {
            get
            {
                return (_IPAddress = ((HttpContext.Current != null) ?
                                            HttpContext.Current.Request.UserHostAddress : ""));
            }
        }

        /// <summary>
        /// The time is written month-first in 24-hour form, and the CaseID column is included only
        /// when the case ID is nonzero.
        /// </summary>
        public string GetSQL()
        {
            string SQLStr = null;
            var logActionDate = ActionTime.ToString("MM/dd/yyyy HH:mm:ss");
            if (_CaseID == 0)
            {
                SQLStr = "INSERT INTO LogActions  (UserID, Tdate, [Log] ,[ObjectID] ,[ObjectType] ,[Action] ,[IPAddress] ,[MachineName] ,CompanyID )VALUES (" + _UserID + ",'" + logActionDate + "',@logAction ," + _ObjectID + "," + ((int)_ObjectType) + "," + ((int)_Action) + ",'" + IPAddress + "','" + MachineName + "'," + Common.Services.CurrentCompanyID + ")";
            }
            else
            {
                SQLStr = "INSERT INTO LogActions  (UserID, Tdate, [Log] ,[ObjectID] ,[ObjectType] ,[Action] ,[IPAddress] ,[MachineName] ,[CaseID] ,CompanyID )VALUES (" + _UserID + ",'" + logActionDate + "',@logAction ," + _ObjectID + "," + ((int)_ObjectType) + "," + ((int)_Action) + ",'" + IPAddress + "','" + MachineName + "' ," + _CaseID + "," + Common.Services.CurrentCompanyID + ")";
            }
            return SQLStr;
        }

        public void SetSaved(bool NewValue)
        {
            ISSaved = NewValue;
        }
        
        /// <summary>
        /// With a caller's DataCon, commit and close are left to the caller; with none, a new
        /// DataCon is created, committed and closed here. On failure it rolls back and rethrows.
        /// Texts longer than 750 characters are cut to their first 749.
        /// </summary>
        public void Save(DataCon Dcon)
        {
            bool closeAfter;
            if (ISSaved) { return; }

            if (_Log == null) { return; }

            closeAfter = true;
            if (Dcon == null)
            {
                closeAfter = false;
                Dcon = new DataCon(DataCon.ConnectionString);
            }
            try
            {
                if (_Log != null && _Log.Length > 750)
                {
                    _Log = _Log.Substring(0, 749);
                }

                Dcon.CommandText = this.GetSQL();

                // Lets one DataCon save many items in turn: the LogAction parameter is kept and
                // its value is overwritten.
                if (!Dcon.Parameters.Contains("LogAction"))
                {
                    Dcon.Parameters.AddWithValue("LogAction", _Log);
                }
                else
                {
                    Dcon.Parameters["LogAction"].Value = _Log;
                }

                Dcon.ExecuteNonQuery();
                ISSaved = true;

                if (!closeAfter)
                {
                    Dcon.Commit();
                }
            }
            catch (Exception)
            {
                Dcon.RollBack();
                throw;
            }
            finally
            {
                if (!closeAfter)
                {
                    Dcon.Close();
                }
            }
        }

        /// <summary>
        /// Ignores time, case ID, IP address and the saved flag.
        /// </summary>
        public bool March(LogItem OtherItem)
        {
            return
                (_MachineName == OtherItem._MachineName &&
                 _UserID == OtherItem._UserID &&
                 _ObjectType == OtherItem._ObjectType &&
                 _ObjectID == OtherItem._ObjectID &&
                 _Log == OtherItem._Log &&
                 _Action == OtherItem._Action);
        }
    }
}
