/*
 * Holds one log entry's user name, action, description, machine name, case number and time as a
 * read-only value, set once by either constructor and then exposed only through get-only
 * properties.
 */
using System;
using Dramelio.Data;
using System.Web.Security;

namespace Dramelio.Logging
{
    /// <summary>
    /// As a struct, default(LogItemReturn) leaves every string field null, CaseID 0 and ActionTime
    /// DateTime.MinValue, unlike both constructors, which set Extra to an empty string.
    /// </summary>
    public struct LogItemReturn
    {
        readonly private string _UserName;
        readonly private DateTime _AcTime;
        readonly private string _Action;
        readonly private int _CaseID;
        readonly private string _MachName;
        readonly private string _Desc;
        readonly private string Extra;

        public LogItemReturn(string UserName, string Action, string Desc, DateTime ActionTime, string MachineName, int CaseID)
        {
            _UserName = UserName;
            _AcTime = ActionTime;
            _Action = Action;
            _CaseID = CaseID;
            _MachName = MachineName;
            _Desc = Desc;
            Extra = "";
        }

        /// <summary>
        /// Takes Desc first rather than third, and takes no time, so ActionTime becomes
        /// DateTime.MinValue; that value therefore marks an entry built without a time.
        /// </summary>
        public LogItemReturn(string Desc ,string UserName, string Action, string MachineName, int CaseID)
        {
            _UserName = UserName;
            _Action = Action;
            _CaseID = CaseID;
            _MachName = MachineName;
            _Desc = Desc;
            Extra = "";
            _AcTime = DateTime.MinValue;
        }

        public string ExtraDesciption
        {
            get { return Extra;}
        }

        public int CaseID
        {
            get { return _CaseID; }
        }

        public string MachineName
        {
            get { return _MachName; }
        }

        public string Description
        {
            get { return _Desc; }
        }

        public DateTime ActionTime
        {
            get { return _AcTime; }
        }

        public string Action
        {
            get { return _Action; }
        }

        public string UserName
        {
            get { return _UserName; }
        }

    }
 
  
}
