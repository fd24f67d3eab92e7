/*
 * Holds settings and helpers shared across the program. GAApplicationSettings reads per-company
 * preferences through PrefItem into static fields once, guarded by initFlag. It reloads them when
 * the cache signals an ApplicationSettings reset, and each setter writes to its field and saves
 * back through PrefItem.saveValue. Notifications reads rules from the Notifications table and
 * e-mails their subject and a given text over SMTP. A context property, a timing record and a list
 * that logs each timing it receives complete the file.
 */
namespace Dramelio.Common
{
    using Dramelio.Common.Caching;
    using Dramelio.Data;
    using Dramelio.Data.Common;
    using Dramelio.Data.Extensions;
    using System;
    using System.Collections;
    using System.Data;
    using System.Diagnostics;
    using System.Net.Mail;
    using System.Runtime.Remoting.Contexts;
    using System.Text;

    /// <summary>
    /// The static constructor runs before any member is first used, so the reset handler is always
    /// attached before any setting is loaded.
    /// </summary>
    public class GAApplicationSettings
    {
        private static string _GuestCommentTitle;
        private static bool _PrintGuestCommentOnCheck;
        private static string _PrintCaseTitle;
        private static DayOfWeek _FirstDayOftheWeek;
        private static DayOfWeek[] _WeekVacationDays;
        /// <summary>
        /// -1 means not loaded yet; CCTipsPrecentage reads the preference only while the field
        /// still holds -1.
        /// </summary>
        private static decimal _CCTipsPrecentage = new decimal(-1);
        private static int _SendTrackData = -1;
        private static bool _AutoSelectPriceList = false;
        private static string _GMerchiantID;
        private static bool _UseArchiveTables;
        private static string _GLogin;
        private static string _GTxnKey;
        private static string _GVersion;
        private static string _GDelimChar;
        private static bool _SendAddress;
        private static bool _UseGateway;
        private static decimal _GiftCardDollarToPoint = 1m;
        private static bool _AutoClockIn = true;
        /// <summary>
        /// The Is... flag properties search this text after lowercasing it, so a command containing
        /// "DebugingByNoGui" makes IsDebugingNoGUI true.
        /// </summary>
        public static string baseCommand = "";
        public const string DebugingMike = "debugingbymaster";
        public const string DebugingNoGUI = "debugingbynogui";
        public const string DebugingNoMax = "debugingbynomax";
        public const string DebugingNoTopMost = "debugingbynotopmost";
        /// <summary>
        /// While true, Init returns without reading preferences.
        /// </summary>
        private static bool initFlag = false;
        public const string Res1024By768 = "res1024by768";
        public const string Res800By600 = "res800by600";
        public const string UseSecondScreen = "usesecondscreen";

        static GAApplicationSettings()
        {
            CacheStorage.CacheItemReset += new CacheStorage.CacheItemResetEventHandler(GAApplicationSettings.ApplicationSetting_Reset);
        }

        /// <summary>
        /// Other cache item types are ignored. The flag is cleared first so that the Init call that
        /// follows rereads every preference instead of returning early.
        /// </summary>
        private static void ApplicationSetting_Reset(CacheItemStatusType type)
        {
            if (type == CacheItemStatusType.ApplicationSettings)
            {
                initFlag = false;
                Init();
            }
        }

        /// <summary>
        /// Each preference is read for Services.CurrentCompanyID, with the given default when it is
        /// unset. The flag is set only after every read succeeds, so an exception partway through
        /// leaves it false and the next call starts over. FirstDayOfWeek, GuestCommentTitle,
        /// PrintGuestCommentOnCheck, PrintCaseTitle, AutoSelectPriceList and WeekVacationDays never
        /// call Init. They return their field's default until other code has run it.
        /// </summary>
        public static void Init()
        {
            if (!initFlag)
            {
                int i;
                _GLogin = (string)PrefItem.getValue("x_login", GADataType.String, Services.CurrentCompanyID, "Not Set").Value;
                _GTxnKey = (string)PrefItem.getValue("x_tran_key", GADataType.String, Services.CurrentCompanyID, "Not Set").Value;
                _GVersion = (string)PrefItem.getValue("x_version", GADataType.String, Services.CurrentCompanyID, "3.1").Value;
                _GDelimChar = (string)PrefItem.getValue("x_deli_char", GADataType.String, Services.CurrentCompanyID, "|").Value;
                _SendAddress = (bool)PrefItem.getValue("_SendAddress", GADataType.Bool, Services.CurrentCompanyID, false).Value;
                _UseGateway = (bool)PrefItem.getValue("_UseGateway", GADataType.Bool, Services.CurrentCompanyID, false).Value;
                _GMerchiantID = (string)PrefItem.getValue("_GMerchiantID", GADataType.String, Services.CurrentCompanyID, "").Value;
                _GiftCardDollarToPoint = (decimal)PrefItem.getValue("GiftCardDollarToPoint", GADataType.Currency, Services.CurrentCompanyID, 1).Value;
                _AutoClockIn = (bool)PrefItem.getValue("AutoClockIn", GADataType.Bool, Services.CurrentCompanyID, true).Value;
                // The stored number goes through ToInt and is cast, so 0 is Sunday and the default
                // Monday is stored as 1.
                _FirstDayOftheWeek = (DayOfWeek)PrefItem.getValue("FirstDayOfWeek", GADataType.Int, Services.CurrentCompanyID, DayOfWeek.Monday).Value.ToInt();
                _PrintGuestCommentOnCheck = (bool)PrefItem.getValue("PrintGuestCommentOnCheck", GADataType.Bool, Services.CurrentCompanyID, true).Value;
                _GuestCommentTitle = (string)PrefItem.getValue("GuestCommentTitle", GADataType.String, Services.CurrentCompanyID, "Your comment is very important to us ").Value;
                _UseArchiveTables = (bool)PrefItem.getValue("_UseArchiveTables", GADataType.Bool, Services.CurrentCompanyID, false).Value;
                _AutoSelectPriceList = (bool)PrefItem.getValue("AutoSelectPriceList", GADataType.Bool, Services.CurrentCompanyID, false).Value;
                // This string is read with the String data type, like the other string settings.
                _PrintCaseTitle = (string)PrefItem.getValue("PrintCaseTitle", GADataType.String, Services.CurrentCompanyID, "Check").Value;
                // Example: the default "6,0" splits into "6" and "0", which become Saturday and
                // Sunday.
                string s = (string)PrefItem.getValue("WeekVacationDays", GADataType.String, Services.CurrentCompanyID, "6,0").Value;
                // A null or empty stored value falls back to the same default. The result is empty
                // only when the stored text holds nothing but commas.
                if (((s == null) || (s.Length == 0)))
                {
                    s = "6,0";
                }
                // RemoveEmptyEntries drops the blank piece after the trailing comma that the
                // setter writes, so "6,0," still yields two days.
                string[] dayNumbers = s.Split(new char[] { Convert.ToChar(",") }, StringSplitOptions.RemoveEmptyEntries);
                _WeekVacationDays = new DayOfWeek[0];
                for (i = 0; (i <= (dayNumbers.Length - 1)); i++)
                {
                    // The array grows by one slot per entry, and each day fills the new last slot,
                    // keeping the stored order.
                    Array.Resize<DayOfWeek>(ref _WeekVacationDays, (_WeekVacationDays.Length + 1));
                    _WeekVacationDays[_WeekVacationDays.Length - 1] = (DayOfWeek)AConv.ToInt(dayNumbers[i]);
                }
                initFlag = true;
            }
        }

        /// <summary>
        /// The setter saves before it assigns, as GuestCommentTitle, PrintGuestCommentOnCheck and
        /// PrintCaseTitle also do, so a failed save leaves the old value in memory.
        /// </summary>
        public static System.DayOfWeek FirstDayOfWeek
        {
            get
            {
                return _FirstDayOftheWeek;
            }
            set
            {
                PrefItem.saveValue("FirstDayOfWeek", value, Services.CurrentCompanyID);
                _FirstDayOftheWeek = value;
            }
        }

        /// <summary>
        /// Most setters assign the field before saving, so the in-memory value changes even when
        /// the save throws.
        /// </summary>
        public static string GatewayDelimChar
        {
            get
            {
                Init();
                return _GDelimChar;
            }
            set
            {
                _GDelimChar = value;
                PrefItem.saveValue("x_deli_char", value, Services.CurrentCompanyID);
            }
        }

        /// <summary>
        /// The login, merchant ID, transaction key and archive-table flag are saved through the
        /// saveValue overload that takes an extra true argument.
        /// </summary>
        public static string GatewayLogin
        {
            get
            {
                Init();
                return _GLogin;
            }
            set
            {
                _GLogin = value;
                PrefItem.saveValue("x_login", value, true, Services.CurrentCompanyID);
            }
        }

        public static string GatewayMerchiantID
        {
            get
            {
                Init();
                return _GMerchiantID;
            }
            set
            {
                _GMerchiantID = value;
                PrefItem.saveValue("_GMerchiantID", value, true, Services.CurrentCompanyID);
            }
        }

        public static bool GatewaySendAddr
        {
            get
            {
                Init();
                return _SendAddress;
            }
            set
            {
                _SendAddress = value;
                PrefItem.saveValue("_SendAddress", value, Services.CurrentCompanyID);
            }
        }

        public static string GatewayTxnKey
        {
            get
            {
                Init();
                return _GTxnKey;
            }
            set
            {
                _GTxnKey = value;
                PrefItem.saveValue("x_tran_key", value, true, Services.CurrentCompanyID);
            }
        }

        /// <summary>
        /// The card gateway's address (preference x_url), where card requests are posted.
        /// </summary>
        public static string GatewayURL
        {
            // Not cached: every read queries the preference again.
            get { return Convert.ToString(PrefItem.getValue("x_url", GADataType.String, Services.CurrentCompanyID, "").Value); }
            set { PrefItem.saveValue("x_url", value, Services.CurrentCompanyID); }
        }

        public static string GatewayVersion
        {
            get
            {
                Init();
                return _GVersion;
            }
            set
            {
                _GVersion = value;
                // The getter loads "x_version" and this setter saves under the same key.
                PrefItem.saveValue("x_version", value, Services.CurrentCompanyID);
            }
        }

        public static decimal GiftCardDollarToPoint
        {
            get
            {
                Init();
                return _GiftCardDollarToPoint;
            }
            set
            {
                _GiftCardDollarToPoint = value;
                PrefItem.saveValue("GiftCardDollarToPoint", value, Services.CurrentCompanyID);
            }
        }

        public static string GuestCommentTitle
        {
            get
            {
                return _GuestCommentTitle;
            }
            set
            {
                PrefItem.saveValue("GuestCommentTitle", value, Services.CurrentCompanyID);
                _GuestCommentTitle = value;
            }
        }

        public static bool IsDebugingNoGUI
        {
            get
            {
                // IndexOf returns -1 only when the flag is absent, so the flag may appear anywhere
                // in the command.
                return (((baseCommand.ToLower().IndexOf("debugingbynogui") <= -1) ? 0 : 1) != 0);
            }
        }

        public static bool IsDebugingNoMax
        {
            get
            {
                return (((baseCommand.ToLower().IndexOf("debugingbynomax") <= -1) ? 0 : 1) != 0);
            }
        }

        public static bool IsDebugingNoTopMost
        {
            get
            {
                return (((baseCommand.ToLower().IndexOf("debugingbynotopmost") <= -1) ? 0 : 1) != 0);
            }
        }

        public static bool IsMasterDebug
        {
            get
            {
                return (((baseCommand.ToLower().Trim().IndexOf("debugingbymaster") <= 0) ? 0 : 1) != 0);
            }
        }

        public static bool IsNormalMode
        {
            get
            {
                // True only when none of the four debug flags appears in the trimmed, lowercased
                // command. The resolution and second-screen flags do not affect it.
                return ((((((baseCommand.ToLower().Trim().IndexOf("debugingbymaster") <= -1) && (baseCommand.ToLower().Trim().IndexOf("debugingbynogui") <= -1)) && (baseCommand.ToLower().Trim().IndexOf("debugingbynomax") <= -1)) && (baseCommand.ToLower().Trim().IndexOf("debugingbynotopmost") <= -1)) ? 1 : 0) != 0);
            }
        }

        public static bool IsRes1024By768
        {
            get
            {
                return (((baseCommand.ToLower().IndexOf("res1024by768") <= -1) ? 0 : 1) != 0);
            }
        }

        public static bool IsRes800By600
        {
            get
            {
                return (((baseCommand.ToLower().IndexOf("res800by600") <= -1) ? 0 : 1) != 0);
            }
        }

        public static bool IsUseSecondScreen
        {
            get
            {
                return (((baseCommand.ToLower().IndexOf("usesecondscreen") <= -1) ? 0 : 1) != 0);
            }
        }

        public static bool AutoClockIn
        {
            get
            {
                Init();
                return _AutoClockIn;
            }
            set
            {
                _AutoClockIn = value;
                PrefItem.saveValue("AutoClockIn", value, Services.CurrentCompanyID);
            }
        }

        /// <summary>
        /// The getter does not call Init, so it returns false until Init has loaded the stored
        /// value.
        /// </summary>
        public static bool AutoSelectPriceList
        {
            get
            {
                return _AutoSelectPriceList;
            }
            set
            {
                _AutoSelectPriceList = value;
                PrefItem.saveValue("AutoSelectPriceList", value, Services.CurrentCompanyID);
            }
        }

        public static decimal CCTipsPrecentage
        {
            get
            {
                // With no connection string, 10 is returned and nothing is cached, so a later read
                // that has a connection string still loads the stored value (default 0). The value
                // is also reloaded after it is set to -1.
                if (_CCTipsPrecentage == new decimal(-1))
                {
                    if (string.IsNullOrEmpty(Services.ConnectionString))
                    {
                        return new decimal(10);
                    }
                    _CCTipsPrecentage = (decimal)PrefItem.getValue("CCTipsPrecentage", GADataType.Currency, Services.CurrentCompanyID, 0).Value;
                }
                return _CCTipsPrecentage;
            }
            set
            {
                _CCTipsPrecentage = value;
                PrefItem.saveValue("CCTipsPrecentage", value, Services.CurrentCompanyID);
            }
        }

        public static bool PrintGuestCommentOnCheck
        {
            get
            {
                return _PrintGuestCommentOnCheck;
            }
            set
            {
                PrefItem.saveValue("PrintGuestCommentOnCheck", value, Services.CurrentCompanyID);
                _PrintGuestCommentOnCheck = value;
            }
        }

        public static string PrintCaseTitle
        {
            get
            {
                return _PrintCaseTitle;
            }
            set
            {
                PrefItem.saveValue("PrintCaseTitle", value, Services.CurrentCompanyID);
                _PrintCaseTitle = value;
            }
        }

        public static bool SendTrackData
        {
            get
            {
                // Follows the same lazy pattern: with no connection string it answers true and
                // leaves the cache at -1. Otherwise the stored flag (default true) is cached as 1
                // or 0.
                if (_SendTrackData == -1)
                {
                    if (string.IsNullOrEmpty(Services.ConnectionString))
                    {
                        return true;
                    }
                    _SendTrackData = (PrefItem.getValue("SendTrackData", GADataType.Bool, Services.CurrentCompanyID, true).Value.ToBool() ? 1 : 0);
                }
                return (_SendTrackData == 1);
            }
            set
            {
                _SendTrackData = value ? 1 : 0;
                PrefItem.saveValue("SendTrackData", value, Services.CurrentCompanyID);
            }
        }

        public static bool UseArchiveTables
        {
            get
            {
                Init();
                return _UseArchiveTables;
            }
            set
            {
                _UseArchiveTables = value;
                PrefItem.saveValue("_UseArchiveTables", value, true, Services.CurrentCompanyID);
            }
        }

        public static bool UseGateway
        {
            get
            {
                Init();
                return _UseGateway;
            }
            set
            {
                _UseGateway = value;
                PrefItem.saveValue("_UseGateway", value, Services.CurrentCompanyID);
            }
        }

        public static System.DayOfWeek[] WeekVacationDays
        {
            get
            {
                // Null until Init has run, because the field has no initializer.
                return _WeekVacationDays;
            }
            // Saves each day with a trailing comma, for example [Saturday, Sunday] becomes
            // "6,0,". Numbers are written, and Init reads entries
            // through AConv.ToInt.
            set
            {
                // The array reference is stored as passed. An empty array saves an empty string,
                // which Init replaces with "6,0" on its next load.
                _WeekVacationDays = value;
                string str = "";
                for (int i = 0; i <= (value.Length - 1); i++)
                {
                    str = str + ((int)value[i]) + ",";
                }
                PrefItem.saveValue("WeekVacationDays", str, Services.CurrentCompanyID);
            }
        }
    }

    public class GAValues
    {
        public const string KeyBoardSettingName = "KeyBoardSetting";
    }

    /// <summary>
    /// A bindable list of notification rules read from the Notifications table.
    /// </summary>
    public class Notifications : GBindingList<Notification>
    {
        /// <summary>
        /// Builds a new list of the rules whose objectcode and action both match. Single quotes in
        /// the code are doubled so they stay inside the SQL literal; for example, ab'c becomes
        /// ab''c. The reader is disposed even if FillReader throws.
        /// </summary>
        public static Notifications GetNotfication(string objectCode, ActionType Action)
        {
            Notifications notifications = new Notifications();
            string safeObjectCode = (objectCode == null) ? null : objectCode.Replace("'", "''");
            // The action enum is appended to the query text as its numeric value.
            IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select * from Notifications where objectcode='" + safeObjectCode + "' and action=" + ((int)Action), null, DataCon.ConnectionString);
            try
            {
                while (reader.Read())
                {
                    Notification item = new Notification();
                    item.FillReader(reader, false);
                    notifications.Add(item);
                }
            }
            finally
            {
                if (reader != null)
                {
                    reader.Dispose();
                }
            }
            return notifications;
        }

        /// <summary>
        /// Appends every row to this list without clearing it first.
        /// </summary>
        public void Load()
        {
            IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader("Select * from Notifications", null, DataCon.ConnectionString);
            try
            {
                while (reader.Read())
                {
                    Notification item = new Notification();
                    item.FillReader(reader, false);
                    base.Add(item);
                }
            }
            finally
            {
                if (reader != null)
                {
                    reader.Dispose();
                }
            }
        }

        /// <summary>
        /// Every address in SendTo goes into Bcc on one message. Addresses are parsed before the
        /// try, so a malformed entry throws MailAddress's FormatException without being logged. Any
        /// failure inside the try is written to the Application event log and rethrown as a new
        /// Exception with a prefixed message. The method returns true only when the send succeeds.
        /// </summary>
        public static bool NotifyByEMail(string Subject, string Content, ArrayList SendTo, bool IsHtml, string SenderEmail = "invoicesync@sender.example")
        {
            StringBuilder builder = new StringBuilder();
            builder.Append(Content);
            MailMessage message = new MailMessage(SenderEmail, "admin@mail.example");
            for (int i = 0; i <= (SendTo.Count - 1); i++)
            {
                message.Bcc.Add(new MailAddress(SendTo[i].ToString()));
            }
            message.Subject = Subject;
            message.Body = builder.ToString();
            message.IsBodyHtml = IsHtml;
            try
            {
                string mailHost = Services.GetMailHost();
                // The catch below also handles this exception, so the missing-host problem is
                // logged twice and reaches the caller with the send-problem prefix.
                if (string.IsNullOrEmpty(mailHost.Trim()))
                {
                    Services.WriteToEventLog("Mail Host is not set  , you can do this in the quickbooks setting page", EventLogEntryType.Error, "Application");
                    throw new Exception("Mail Host is not set  , you can do this in the quickbooks setting page");
                }
                SmtpClient client = new SmtpClient(mailHost);
                client.Send(message);
            }
            catch (Exception exception)
            {
                Services.WriteToEventLog("The following problem occurred when attempting to send your email: " + exception.Message, EventLogEntryType.Error, "Application");
                throw new Exception("The following problem occurred when attempting to send your email: " + exception.Message);
            }
            return true;
        }

        /// <summary>
        /// For each matching rule, this sends the input as the body, with the rule's subject, HTML
        /// flag and sender. Recipients are the employee's address, when EmployeeID is non-zero and
        /// the address is valid, plus SendTo when it is non-blank and valid. A message is still
        /// sent when neither qualifies, and an exception from one rule stops the rules after it.
        /// </summary>
        public static void Notfiy(string objectCode, ActionType action, string input, string SendTo = "")
        {
            Notifications notfication = GetNotfication(objectCode, action);
            foreach (Notification item in notfication)
            {
                ArrayList sendTo = new ArrayList();
                if ((item.EmployeeID != 0) && Validator.IsEmail(item.Employee.Email))
                {
                    sendTo.Add(item.Employee.Email);
                }
                if (!string.IsNullOrEmpty(SendTo.Trim()) && Validator.IsEmail(SendTo))
                {
                    sendTo.Add(SendTo);
                }
                NotifyByEMail(item.Subject, input, sendTo, item.IsHtml, item.SenderEmail);
            }
        }
    }

    /// <summary>
    /// A remoting context property with no state: Freeze does nothing, and every new context is
    /// accepted.
    /// </summary>
    public class ProgressValueProperty : IContextProperty
    {
        public void Freeze(Context newContext)
        {
        }

        public virtual bool IsNewContextOK(Context newCtx)
        {
            return true;
        }

        public virtual string Name
        {
            get
            {
                return "ProgressValueProperty";
            }
        }
    }

    public struct PerformanceItem
    {
        public DateTime EndAt;
        public DateTime StartAt;
        public string Title;
        /// <summary>
        /// Only the Seconds and Milliseconds parts of StartAt minus EndAt are formatted, so whole
        /// minutes are dropped. When StartAt is 62.045 s after EndAt, the result is "2:45". The
        /// "###" format prints nothing for zero milliseconds, which gives "2:".
        /// </summary>
        public string Duration
        {
            get
            {
                TimeSpan span = this.StartAt - this.EndAt;
                return ((span.Seconds + ":") + span.Milliseconds.ToString("###"));
            }
        }
        public PerformanceItem(string Title, DateTime StartAt, DateTime EndAt)
        {
            this.Title = Title;
            this.StartAt = StartAt;
            this.EndAt = EndAt;
        }
    }

    public class PerformatnceList : GList<PerformanceItem>
    {
        /// <summary>
        /// Each added timing is also logged at once as its title and Duration, with
        /// ActionType.SyncError and 0.
        /// </summary>
        public void Add(string Title, DateTime StartAt, DateTime EndAt)
        {
            base.Add(new PerformanceItem(Title, StartAt, EndAt));
            Dramelio.Logging.LogItems.Add(Title + " " + base[base.Count - 1].Duration, ActionType.SyncError, 0);
        }

    }
}
