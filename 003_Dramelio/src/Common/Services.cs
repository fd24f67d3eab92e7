/*
 * Static, process-wide helpers that the rest of the application uses for the signed-in employee,
 * company context, preference values, database shortcuts, event logging and host notifications.
 * When HttpContext.Current exists, the employee and company ID come from the session keys "CrUser"
 * and "CrCompanyID". Otherwise the static fields _currentUser and _CurrentCompanyID hold them,
 * which is the mode IsWindows reports. Database helpers get their connection string through
 * GetConnectionString, which lets a GettingConnectionString subscriber supply it before it is
 * copied to DataCon. Percentage preferences are read lazily for CurrentCompanyID, so a company
 * must resolve before they are first read. Static events let a host answer warnings and show
 * progress.
 */
using System;
using System.Collections.Generic;
using System.Linq;



using System.Web;
using System.Diagnostics;


using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.Data.Tools;
using System.Data;
using System.Data.SqlClient;
using System.Threading;
using Dramelio.Exceptions;
using Microsoft.VisualBasic;
using Dramelio.Model.Employees;

using Dramelio.Logging;
using Dramelio.Common.Caching;

namespace Dramelio.Common
{
    [Serializable]
    public class Services
    {
      #region " Internal Zone "
      /// <summary>
      /// Holds the signed-in employee when there is no HTTP context; CurrentUser, CurrentCompanyID,
      /// IsEmployeeLoggedIn and CheckAuthority read it in that mode.
      /// </summary>
      internal static Employee _currentUser = null;
      private static Employee _defSystemUser = null;

      /// <summary>
      /// Zero means "not loaded": the preference is fetched for the current company on the first
      /// read, and again on every read while the stored value is still 0. Nothing in this class
      /// clears the cached value once it is nonzero.
      /// </summary>
      public static decimal ServiceChargePrec
      {
        get
        {
          bool exp = mServiceChargePrec == 0;
          if (exp)
          {
            mServiceChargePrec = AConv.ToInt(PrefItem.getValue("ServiceCharge", CurrentCompanyID).Value);
          }
          return mServiceChargePrec;
        }
      }
      /// <summary>
      /// Same lazy pattern as ServiceChargePrec, using the "SalesTaxes" preference converted with
      /// AConv.ToDecimal.
      /// </summary>
      public static decimal SalesTaxPrec
      {
        get
        {
          bool exp = mSalesTaxPrec == 0;
          if (exp)
          {
            mSalesTaxPrec = AConv.ToDecimal(PrefItem.getValue("SalesTaxes", CurrentCompanyID).Value);
          }
          return mSalesTaxPrec;
        }
      }
      /// <summary>
      /// Same lazy pattern, using the "OtherItems" preference; a stored 0 is re-queried on each
      /// read.
      /// </summary>
      public static decimal OtherItemsPrec
      {
        get
        {
          bool exp = mOtherItemsPrec == 0;
          if (exp)
          {
            mOtherItemsPrec = AConv.ToDecimal(PrefItem.getValue("OtherItems", CurrentCompanyID).Value);
          }
          return mOtherItemsPrec;
        }
      }
      public static DateTime StartTime { get { return _StartTime; } set { _StartTime = value; } }
      /// <summary>
      /// Subtracts now from StartTime, so the sign depends on order: a StartTime of 10:00 read at
      /// 10:05 yields minus five minutes.
      /// </summary>
      public static TimeSpan Difference
      {
        get
        {
          return _StartTime.Subtract(DateTime.Now);
        }
      }
      /// <summary>
      /// The setter passes the text through PrepareHtmlMsg, so the stored message has the listed
      /// punctuation replaced by spaces.
      /// </summary>
      public static string ShowError { get { return mShowError; } set { value = PrepareHtmlMsg(value); mShowError = value; } }

      public enum RetValue
      {
        IntType,
        DecimalType,
        DoubleType,
        FloatType,
        ObjectType
      }
      /// <summary>
      /// Calls IsEmployeeLoggedIn first, which on the web may restore the session from cookies.
      /// When no employee is found it throws GAInvalidLogin with NoUserLoggedIn instead of
      /// returning null.
      /// </summary>
      public static Dramelio.Model.Employees.Employee CurrentUser
      {
        get
        {
          IsEmployeeLoggedIn();
          if (HttpContext.Current == null)
          {
            if (_currentUser == null)
              throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.NoUserLoggedIn);
            return _currentUser;
          }
          if (HttpContext.Current.Session["CrUser"] == null)
            throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.NoUserLoggedIn);

          return (Dramelio.Model.Employees.Employee)HttpContext.Current.Session["CrUser"];
        }
      }
      /// <summary>
      /// On the web the lookup order is: session "CrCompanyID", then the session employee's
      /// CompanyID (cached back into the session), then the static field, then _currentUser.
      /// Without a context, _currentUser's nonzero CompanyID wins over the static field. A result
      /// of zero or less throws InvalidCompanyID.
      /// </summary>
      public static int CurrentCompanyID
      {
        get
        {
          int retVal = 0;
          if (HttpContext.Current == null)
          {
            if (_currentUser != null && _currentUser.CompanyID != 0)
              retVal = _currentUser.CompanyID;
            else
              retVal = _CurrentCompanyID;

          }
          else
          {
            if (HttpContext.Current.Session["CrCompanyID"] != null)
            {
              retVal = AConv.ToInt(HttpContext.Current.Session["CrCompanyID"]);
            }
            else if (HttpContext.Current.Session["CrUser"] != null)
            {
              retVal = ((Employee)HttpContext.Current.Session["CrUser"]).CompanyID;
              HttpContext.Current.Session["CrCompanyID"] = retVal;
            }
            else if (_CurrentCompanyID != 0)
              return _CurrentCompanyID;
            else retVal = _currentUser.CompanyID;
            // Mirrors the web-resolved value into the static field, which IsEmployeeLoggedIn
            // checks for zero.
            _CurrentCompanyID = retVal;
          }
          if (retVal <= 0)
            throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.InvalidCompanyID);
          return retVal;
        }
        // Acts only on a change. The cache is reset only when the previous value was 0: setting 0
        // to 5 calls ResetItem, but 5 to 7 does not.
        set
        {
          if (_CurrentCompanyID != value)
          {
            if (HttpContext.Current != null && HttpContext.Current.Session != null)
            {
              HttpContext.Current.Session["CrCompanyID"] = value;
            }
            if (_CurrentCompanyID != 0)
              _CurrentCompanyID = value;
            else
            {
              _CurrentCompanyID = value;
              CacheStorage.ResetItem(CacheItemStatusType.All);
            }
          }
        }
      }
      /// <summary>
      /// Loaded once through Employee.GetDefSysUser and kept for the life of the process.
      /// </summary>
      public static Employee DefaultSysUser
      {
        get
        {
          if (_defSystemUser == null)
            _defSystemUser = Dramelio.Model.Employees.Employee.GetDefSysUser();
          return _defSystemUser;
        }
      }

      /// <summary>
      /// Treats the absence of an HTTP context as desktop mode.
      /// </summary>
      public static bool IsWindows()
      {
        if (HttpContext.Current == null) return true; else return false;
      }


      public delegate void AsyncDelgNoParms();
      public delegate void AsyncDelgInt(int Value);

      /// <summary>
      /// Registry of threads created by GetNewThread; CloseThreads walks it.
      /// </summary>
      private static readonly List<Thread> _ThreadsList = new List<Thread>();

      /// <summary>
      /// Finds the first registered thread that is no longer alive. It then removes every other
      /// dead entry one at a time, restarting the scan after each RemoveAt because the removal
      /// shifts the indices. With [deadA, live, deadB], deadA is returned and deadB is removed.
      /// </summary>
      private static Thread GetNewBasicThread()
      {
        Thread retVal = null;
        for (int i = 0; i <= _ThreadsList.Count - 1; i++)
        {
          if (_ThreadsList[i] != null && !_ThreadsList[i].IsAlive)
          {
            retVal = _ThreadsList[i];
            break;
          }
        }
        if (retVal != null)
        {
          bool removed;
          do
          {
            removed = false;
            for (int i = 0; i <= _ThreadsList.Count - 1; i++)
            {
              if (!object.ReferenceEquals(retVal, _ThreadsList[i]) && _ThreadsList[i] != null && !_ThreadsList[i].IsAlive)
              {
                try
                {
                  _ThreadsList[i].Abort();
                  _ThreadsList[i] = null;
                }
                catch (Exception ex)
                {
                }
                _ThreadsList.RemoveAt(i);
                removed = true;
                break;
              }
            }
          } while (removed);
        }
        return retVal;
      }
      /// <summary>
      /// Creates a new, unstarted thread for Procedure and registers it. It writes the registry
      /// size and the method name to the console. The caller must call Start.
      /// </summary>
      public static Thread GetNewThread(AsyncDelgNoParms Procedure)
      {
        Thread retVal = GetNewBasicThread();
        retVal = new Thread(new ThreadStart(Procedure));
        if (!_ThreadsList.Contains(retVal))
        {
          _ThreadsList.Add(retVal);
        }
        Console.WriteLine("Threads Count ---- " + _ThreadsList.Count + " " + Procedure.Method.Name);
        return retVal;
      }

      /// <summary>
      /// Aborts every registered thread and ignores per-thread exceptions; the list itself is kept.
      /// </summary>
      public static void CloseThreads()
      {
        foreach (var item in _ThreadsList)
        {
          try
          {
            item.Abort();
          }
          catch (Exception ex)
          {
          }
        }
      }
      #endregion
      #region " Events Zone "

      /// <summary>
      /// Subscribers answer through Result; RaiseUserWarningEve reads it after the call.
      /// </summary>
      public delegate void UserWarningEventHandler(string Msg, ref MsgBoxResult Result, bool RaiseErrorOnCancel);
      public static event UserWarningEventHandler UserWarning;

      public delegate void UserLoggedInEventHandler(int UserID);
      public static event UserLoggedInEventHandler UserLoggedIn;

      public delegate void GettingConnectionStringEventHandler(object sender, ref string CurrentConnectionString);
      public static event GettingConnectionStringEventHandler GettingConnectionString;

      /// <summary>
      /// Progress notifications: StartOperation gives the maximum, StepOperation the current
      /// position, and EndOperation the finish.
      /// </summary>
      public delegate void StartOperationEventHandler(int MaxValue, string Caption);
      public static event StartOperationEventHandler StartOperation;

      public delegate void StepOperationEventHandler(int CurrentValue, string Caption);
      public static event StepOperationEventHandler StepOperation;

      public delegate void EndOperationEventHandler();
      public static event EndOperationEventHandler EndOperation;

      /// <summary>
      /// The result is preset to Cancel, so with no subscriber the answer is Cancel. When
      /// RaiseErrorOnCancel is true, any answer other than Yes throws TORVARAExecption.
      /// </summary>
      internal static void RaiseUserWarningEve(string msg, ref MsgBoxResult result, bool RaiseErrorOnCancel)
      {
        result = MsgBoxResult.Cancel;
        if (UserWarning != null)
          UserWarning(msg, ref result, RaiseErrorOnCancel);
        if (RaiseErrorOnCancel && result != MsgBoxResult.Yes)
          throw new TORVARAExecption("User Canceled");
      }

      /// <summary>
      /// Uses RaiseErrorOnCancel = true, so this overload throws unless a subscriber answers Yes.
      /// </summary>
      internal static void RaiseUserWarningEve(string msg, ref MsgBoxResult result)
      {
        RaiseUserWarningEve(msg, ref result, true);
      }

      /// <summary>
      /// Each Raise helper below does nothing when the event has no subscribers.
      /// </summary>
      internal static void RaiseStepOperation(int CurrentValue, string Caption)
      {
        if (StepOperation != null)
          StepOperation(CurrentValue, Caption);
      }

      internal static void RaiseEndOperation()
      {
        if (EndOperation != null)
          EndOperation();
      }

      internal static void RaiseStartOperation(int MaxValue, string Caption)
      {
        if (StartOperation != null)
          StartOperation(MaxValue, Caption);
      }

      #endregion

      #region " Private Zone "
      private static decimal mServiceChargePrec = 0;
      private static decimal mSalesTaxPrec = 0;
      private static decimal mOtherItemsPrec = 0;
      /// <summary>
      /// Passed by reference to GettingConnectionString subscribers, which may replace it before it
      /// is used.
      /// </summary>
      public static string ConnectionString;

      private static string mShowError;
      internal static DateTime _StartTime;
      private static int _CurrentCompanyID = 0;

      #endregion
      #region " Shared "
      /// <summary>
      /// Splits the character list on spaces and replaces each non-empty token in stMsg with a
      /// space; for example "a/b;c" becomes "a b c". stMsg must not be null.
      /// </summary>
      public static string PrepareHtmlMsg(string stMsg)
      {
        string st = "/ \\ : ; [ ] ( ) & * ! ' # $ % , ";
        for (int i = 0; i <= st.Split(Convert.ToChar(" ")).Length - 1; i++)
        {
          string tmp = st.Split(Convert.ToChar(" "))[i].Trim();
          if (!string.IsNullOrEmpty(tmp))
            if (tmp != "\n")
              stMsg = stMsg.Replace(tmp, " ");
        }
        return stMsg;
      }

      /// <summary>
      /// Registers AppName as a source under LogName if it is not yet registered, then writes the
      /// entry. Any failure, such as missing rights to create a source, is swallowed and returns
      /// false.
      /// </summary>
      public static bool WriteToEventLog(string Entry, EventLogEntryType EventType, string LogName, string AppName)
      {
        EventLog objLog = new EventLog();
        try
        {
          if (!EventLog.SourceExists(AppName))
          {
            EventLog.CreateEventSource(AppName, LogName);
          }
          objLog.Source = AppName;
          objLog.WriteEntry(Entry, EventType);
          return true;
        }
        catch (Exception ex)
        {
          // Ignore 
          return false;
        }
      }
        /// <summary>
        /// Writes under a fixed source name through the four-argument overload; its boolean result
        /// is discarded.
        /// </summary>
        public static void WriteToEventLog(string Entry, EventLogEntryType EventType = EventLogEntryType.Information, string LogName = "Application")
        {
            PrefItem.getValue("ApplicationName", GADataType.String, CurrentCompanyID, "Ixnorel Billing System");
            WriteToEventLog(Entry, EventType, LogName, "Ixnorel Billing System");
        }

      /// <summary>
      /// Returns whether an employee is signed in and a company is known. When throwError is true,
      /// a false outcome throws instead of returning.
      /// </summary>
      public static bool IsEmployeeLoggedIn(bool throwError = false)
      {
        bool retVal = false;

        if (HttpContext.Current == null)
        {
          // it is a componentent
          if (_currentUser == null)
          {
            if (throwError)
              throw new System.Exception("No Employee Logged In"); //At Login Screen
          }
          else
          {
            retVal = true;
          }
        }
        else
        {
          // With no session employee, it tries to sign in again from the two request cookies, but
          // only when both are present and non-empty. A successful sign-in on a login URL
          // redirects to "../settings/".
          if (HttpContext.Current.Session["CrUser"] == null)
          {
            // try to relogin with cookies 
            if (HttpContext.Current.Request.Cookies["billingus"] != null && HttpContext.Current.Request.Cookies["billingps"] != null)
            {
              if (!string.IsNullOrEmpty(HttpContext.Current.Request.Cookies["billingus"].Value) && !string.IsNullOrEmpty(HttpContext.Current.Request.Cookies["billingps"].Value))
              {
                if (AuthnicateUser(HttpContext.Current.Request.Cookies["billingus"].Value, HttpContext.Current.Request.Cookies["billingps"].Value) != null)
                {
                  HttpContext.Current.Session["CrUser"] = CurrentUser;
                  if (HttpContext.Current.Request.RawUrl.ToLower().IndexOf("login") != -1)
                    HttpContext.Current.Response.Redirect("../settings/");
                  retVal = true;
                }
              }
            }

            if (HttpContext.Current.Session["Cruser"] is Employee && ((Employee)HttpContext.Current.Session["CrUser"]).LoggedIn)
            {
              retVal = true;
            }
            else
            {
              retVal = false;
            }
          }
          else
            retVal = true;

        }
        // Even with an employee present, the result is false while the static company ID is still
        // 0 or a desktop employee has CompanyID 0.
        if (_CurrentCompanyID == 0)
          retVal = false;
        if (_currentUser != null && _currentUser.CompanyID == 0)
          retVal = false;

        if (!retVal && throwError)
        {
          throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.NoUserLoggedIn);
        }
        return retVal;
      }

      /// <summary>
      /// The subscriber runs first so it can set or override ConnectionString. The value is then
      /// pushed to DataCon so both data paths use the same string.
      /// </summary>
      public static string GetConnectionString()
      {
        if (GettingConnectionString != null)
          GettingConnectionString(new object(), ref Services.ConnectionString);
        DataCon.ConnectionString = Services.ConnectionString;
        return Services.ConnectionString;
      }

      internal static void RaiseUserLogInEvent(int userID)
      {
        if (UserLoggedIn != null)
          UserLoggedIn(userID);
      }


      /// <summary>
      /// Throws if no one is signed in; otherwise returns true only when the current employee's
      /// type is SystemUser.
      /// </summary>
      public static bool CheckAuthority(string Auth)
      {
        IsEmployeeLoggedIn(true);

        if (HttpContext.Current != null)
        {
          if (CurrentUser != null && CurrentUser.EmployeeType == Dramelio.Model.Employees.EmployeeType.SystemUser)
          {
            return true;
          }
        }
        else
        {
          if (_currentUser != null && _currentUser.EmployeeType == Dramelio.Model.Employees.EmployeeType.SystemUser)
          {
            return true;
          }
        }

        return false;
      }


      /// <summary>
      /// Runs one aggregate query and returns the value as a decimal, or 0 when no row comes back.
      /// </summary>
      public static decimal GetFunctionValue(string TbName, string ColumnName, string Func, Services.RetValue RetType, string Stwhere = "", DataCon DbHandler = null)
      {
        decimal retVal = 0;
        bool UseHandlerTrans = false;
        // For example, Func "SUM", ColumnName "Total", TbName "Orders" and Stwhere "Paid=1"
        // produce "Select SUM(Total) AS MAXVALUE from Orders Where Paid=1".
        string selQ = "Select " + Func + "(" + ColumnName + ") AS MAXVALUE from " + TbName;
        if (!string.IsNullOrEmpty(Stwhere.Trim()))
          selQ += " Where " + Stwhere;

        DataCon CoHandler = null;
        // A supplied handler belongs to the caller and is used with its transaction. Only a
        // handler created here is closed and disposed in the finally block.
        if (DbHandler == null)
        {
          CoHandler = new DataCon(GetConnectionString());
        }
        else
        {
          CoHandler = DbHandler;
          UseHandlerTrans = true;
        }
        try
        {
          IDataReader dr = DbTools.ExecuteReader(selQ, null, GetConnectionString(), CoHandler, UseHandlerTrans);
          // Each row overwrites retVal, so the last row read is returned.
          while (dr.Read())
          {
            retVal = AConv.ToDecimal(dr["MaxValue"]);
          }
          dr.Close();
        }
        finally
        {
          if (UseHandlerTrans == false)
          {
            CoHandler.Close();
            CoHandler.Dispose();
          }
        }
        return retVal;
      }

      public static System.Data.DataSet FillDataSet(string Sql, bool BuildCommands)
      {
        string InsertCmd = "", UpdateCmd = "";

        return FillDataSet(Sql, BuildCommands, ref InsertCmd, ref UpdateCmd);
      }
      public static System.Data.DataSet FillDataSet(string Sql, bool BuildCommands, ref string InsCmd)
      {
        string UpdateCmd = "";
        return FillDataSet(Sql, BuildCommands, ref InsCmd, ref UpdateCmd);
      }

      /// <summary>
      /// Fills a DataSet from Sql. When BuildCommands is true, it also returns the builder's insert
      /// text and the update text cut just before its first "where".
      /// </summary>
      public static System.Data.DataSet FillDataSet(string Sql, bool BuildCommands, ref string InsCmd, ref string UpdateCmd)
      {
        System.Data.DataSet retVal = new System.Data.DataSet();
        SqlDataAdapter DataAdapter = new SqlDataAdapter(Sql, GetConnectionString());
        DataAdapter.Fill(retVal);
        if (BuildCommands)
        {
          SqlCommandBuilder comBuilder = new SqlCommandBuilder(DataAdapter);

          InsCmd = comBuilder.GetInsertCommand(true).CommandText;
          UpdateCmd = comBuilder.GetUpdateCommand(true).CommandText;
          // For example, "UPDATE T SET A=@p1 WHERE ((Id=@p2))" becomes "UPDATE T SET A=@p1 ". If
          // no "where" is found, the cut length is 0 and UpdateCmd becomes an empty string.
          UpdateCmd = UpdateCmd.Substring(0, UpdateCmd.ToLower().IndexOf("where") > -1 ? UpdateCmd.ToLower().IndexOf("where") : 0);
        }
        return retVal;
      }

      /// <summary>
      /// Opens a connection, runs the statement and closes the connection. On failure it rethrows a
      /// plain Exception whose message starts with the SQL text; on success it returns true.
      /// </summary>
      public static bool ExecuteQuery(string SQL)
      {
        SqlConnection Con = new SqlConnection(GetConnectionString());
        SqlCommand Cmd = new SqlCommand(SQL, Con);
        try
        {
          Con.Open();
          Cmd.ExecuteNonQuery();
          Con.Close();
        }
        catch (Exception ex)
        {
          Con.Close();
          throw new Exception(SQL + " " + ex.Message);
        }

        return true;
      }

      public static Employee AuthnicateUser(string Us, string Ps)
      {
        return Employee.AuthnicateUser(Us, Ps);
      }

      /// <summary>
      /// Uses the current employee's ID, or the default system user's ID when CurrentUser is null,
      /// and logs without a connection.
      /// </summary>
      public static bool WrLogAcdddtion(string LogAction, ActionType Action, int ObjectID, GADocumentType DocumentType, int CaseID)
      {
        int UserID = 0;
        if (CurrentUser == null)
          UserID = DefaultSysUser.ID;
        else
          UserID = CurrentUser.ID;

        return WrLogAction(LogAction, UserID, Action, ObjectID, DocumentType, CaseID, null);

      }

      /// <summary>
      /// Same user resolution as WrLogAcdddtion; the given connection is forwarded to the full
      /// WrLogAction overload.
      /// </summary>
      public static bool WrLogAction(string LogAction, ActionType Action, int ObjectID, GADocumentType DocumentType, int CaseID, DataCon DBCon)
      {
        int UserID = 0;
        if (CurrentUser == null)
          UserID = DefaultSysUser.ID;
        else
          UserID = CurrentUser.ID;

        return WrLogAction(LogAction, UserID, Action, ObjectID, DocumentType, CaseID, DBCon);
      }

      private static ILogger _Logger;
      /// <summary>
      /// Creates a LogItems instance on first use and reuses it afterward.
      /// </summary>
      private static ILogger Logger
      {
        get
        {
          if (_Logger == null)
            _Logger = new LogItems(); return _Logger;
        }
      }
      /// <summary>
      /// Adds the entry to Logger stamped with the current local time and returns true.
      /// </summary>
      public static bool WrLogAction(string LogAction, int UserID, ActionType Action, int ObjectID, GADocumentType DocumentType, int CaseID, DataCon DBCon)
      {
        Logger.Add(LogAction, Action, ObjectID, DocumentType, CaseID, UserID, DateTime.Now);
        return true;
      }

      /// <summary>
      /// Returns the MailHost column of the first Pref row, or an empty string when the table has
      /// no rows.
      /// </summary>
      public static string GetMailHost()
      {

        System.Data.DataSet Ds = FillDataSet("SElect * from Pref ", false);
        foreach (System.Data.DataRow Drw in Ds.Tables[0].Rows)
        {
          return (string)Drw["MailHost"];
        }
        return "";
      }

      /// <summary>
      /// Removes every single quote; for example "O'Brien" becomes "OBrien".
      /// </summary>
      public static string ValidSQLstr(string str)
      {
        if (str.IndexOf("'") != -1)
        {
          str = str.Replace("'", "");
        }
        return str;
      }
      public static string GetWebRoot()
      {
        String startPath = "";
        if (HttpContext.Current == null)
        {
          return "";
        }
        if (HttpContext.Current.Request.Url.AbsoluteUri.IndexOf(HttpContext.Current.Request.ApplicationPath) != -1)
        {
          startPath = HttpContext.Current.Request.Url.AbsoluteUri.Substring(0, HttpContext.Current.Request.Url.AbsoluteUri.IndexOf(HttpContext.Current.Request.ApplicationPath));
          startPath += HttpContext.Current.Request.ApplicationPath + "/";
        }
        else
        {
          startPath = HttpContext.Current.Request.Url.AbsoluteUri;
          int startFolder = startPath.IndexOf(HttpContext.Current.Request.FilePath);
          if (startFolder != 0)
          {
            startPath = startPath.Substring(0, startFolder - 1) + "/";
          }
        }

        int i;
        int SegLength = HttpContext.Current.Request.Url.Segments.Length;

        int j = SegLength - 1;
        string appName = HttpContext.Current.Request.ApplicationPath.Replace("/", "").ToLower();
        for (i = 0; i <= HttpContext.Current.Request.Url.Segments.Length; i++)
        {
          string tmpStr = HttpContext.Current.Request.Url.Segments[i].Replace("/", "").ToLower();
          if (tmpStr.IndexOf(appName) != -1)
          {
            j = i;
            break;
          }
        }

        int LastPos = HttpContext.Current.Request.Url.ToString().LastIndexOf(HttpContext.Current.Request.Url.Segments[j]);
        string st = HttpContext.Current.Request.Url.ToString().Substring(0, LastPos);
        if (!(st.ToLower().IndexOf(appName) != -1))
        {
          st += HttpContext.Current.Request.ApplicationPath.Replace("/", "") + "/";
        }

        if (HttpContext.Current.Request.Url.Host.Trim().ToLower() != "localhost")
        {
          return HttpContext.Current.Request.Url.Scheme + Uri.SchemeDelimiter + HttpContext.Current.Request.Url.Host + "/";
        }
        else
          return st;
      }
      #endregion

      /// <summary>
      /// Refreshes the connection string first so that resolving CurrentCompanyID, which may read
      /// session data, runs with a current configuration. It then hands the resolved company back
      /// through companyid.
      /// </summary>
      private static void RaiseSettingstableReq(ref int companyid)
      {
        GetConnectionString();
        companyid = CurrentCompanyID;
      }

      /// <summary>
      /// Clears the cached roles for the given user through Security.Roles.ResetCache.
      /// </summary>
      private static void Services_UserLoggedIn(int UserID)
      {
        Security.Roles.ResetCache(UserID);
      }
    }
}
