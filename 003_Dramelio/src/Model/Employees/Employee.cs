/*
 * Employee maps a row of Employees and ties it to the ledger: its first save creates a
 * payroll-liability account and takes that account's ID as its own, and each later save renames
 * the account to match Name. The account, address book, settings, role attributes and company ID
 * are read only on first use, and Fill clears all of them except the address book. Code and
 * Password are written by a separate update that Save runs only after one of them was set. The
 * static AuthnicateUser methods find the employee, load it, stamp LastLogin and make it Services'
 * current user, while the time-sheet methods work on EmployeesTimeSheet rows directly.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Exceptions;
using Dramelio.Financial.Accounts;
using Dramelio.Financial.Checks;
using Dramelio.Interfaces;
using Dramelio.Security;
using Dramelio.Sync;

namespace Dramelio.Model.Employees
{
    /// <summary>
    /// An employee. Its ID is the ID of its ledger account (Accounts.AccountID). It logs in by
    /// user name and password or by its code (PIN).
    /// </summary>
    [Serializable]
    [XmlRoot("Employees")]
    [DBTable("Employees", new string[] { "ID" }, "", "FillPricekey", true)]
    public class Employee : SyncListBASE, IBaseAccount
    {
        // Passed to CreateObjectAccount when a new employee's account is made, both on its own and
        // as "0-EMP".
        public const string Suffix = "EMP";
        Account _account;
        AddressBook _info;
        EmployeeSettingCollection _settings;
        List<RoleAttribute> _rolesAttributes;
        // -1 marks the company as not yet read, because 0 is a possible answer.
        int _companyID = -1;
        // Set by the Code and Password setters and cleared by SaveCredential; Save writes
        // credentials only while it is true.
        bool _credentialChanged;
        // These have no DBField, so Fill never sets them. They hold only what was typed or
        // assigned, and a null one is left out of SaveCredential's update.
        string _code;
        string _password;

        public Employee()
        {
            Name = "";
            Email = "";
            UserName = "";
            Active = true;
            EmployeeType = EmployeeType.Unspesified;
        }

        public Employee(int EmployeeID, bool Load) : this()
        {
            // When Load is false or the ID is not positive, the ID is only assigned. This gives a
            // shell whose lazy properties use that ID without reading the row.
            if (Load && EmployeeID > 0) this.Load(EmployeeID);
            else ID = EmployeeID;
        }

        [DBField("ID", SqlDbType.Int, false, false)]
        public virtual int ID { get; protected set; }

        [DBField("Name", SqlDbType.VarChar, false, false)]
        public virtual string Name { get; set; }

        [DBField("Email", SqlDbType.VarChar, true, false)]
        public virtual string Email { get; set; }

        [DBField("Active", SqlDbType.Bit, false, false)]
        public virtual bool Active { get; set; }

        [DBField("EmployeeType", SqlDbType.Int, false, false)]
        public virtual EmployeeType EmployeeType { get; set; }

        [DBField("UserName", SqlDbType.VarChar, true, false)]
        public virtual string UserName { get; set; }

        [DBField("HourlyRate", SqlDbType.Decimal, false, false)]
        public virtual decimal HourlyRate { get; set; }

        [DBField("Mailerrors", SqlDbType.Bit, false, false)]
        public virtual bool Mailerrors { get; set; }

        [DBField("MailNotifiyNewCases", SqlDbType.Bit, false, false)]
        public virtual bool MailNotifiyNewCases { get; set; }

        [DBField("LastLogin", SqlDbType.DateTime, true, false)]
        public virtual DateTime LastLogin { get; protected set; }

        public virtual int EmployeeID { get { return ID; } }

        /// <summary>
        /// The code (PIN) as typed at login or set for saving.
        /// </summary>
        public virtual string Code { get { return _code; } set { _code = value; _credentialChanged = true; } }

        public virtual string Password { get { return _password; } set { _password = value; _credentialChanged = true; } }

        /// <summary>
        /// True once the employee has passed AuthnicateUser.
        /// </summary>
        public virtual bool LoggedIn { get; protected set; }

        public virtual int CompanyID
        {
            get
            {
                // Looks up the CompaniesAccounts row whose CompanyAccountID is this employee's ID
                // and caches the result until the next Fill; ID 0 gives 0 without a query.
                if (_companyID == -1)
                    _companyID = ID == 0 ? 0 : AConv.ToInt(DbTools.ExecuteScaller("Select CompanyID from CompaniesAccounts Where CompanyAccountID=" + ID, null, DataCon.ConnectionString));
                return _companyID;
            }
        }

        // Built from ID on first use, so on a new employee, reading it before Save gives the
        // account for ID 0.
        public virtual Account Account { get { return _account ?? (_account = new Account(ID)); } }
        public virtual decimal Balance { get { return Account.Balance; } }
        /// <summary>
        /// Free text a screen shows beside the employee (not stored).
        /// </summary>
        public virtual string Desc { get; set; }

        // Saved by Save only after it has been read; Fill does not reset it.
        public virtual AddressBook Info { get { return _info ?? (_info = new AddressBook(ID, ContactInfoType.Employee, AddressType.General, null)); } }

        public virtual EmployeeSettingCollection EmployeeSettings
        {
            get
            {
                if (_settings == null)
                {
                    _settings = new EmployeeSettingCollection();
                    // An unsaved employee gets an empty list without a query.
                    if (ID > 0) _settings.Load(ID);
                }
                return _settings;
            }
        }

        /// <summary>
        /// The attributes of the active roles given to this employee.
        /// </summary>
        public virtual List<RoleAttribute> RolesAttributes
        {
            get
            {
                if (_rolesAttributes == null)
                {
                    _rolesAttributes = new List<RoleAttribute>();
                    // Joins the attributes to this employee's role rows and keeps only active
                    // roles. The list is cached, so role changes are seen only after Fill clears
                    // it.
                    using (IDataReader reader = DbTools.ExecuteReader("Select SrA.* from SecuirtyRoleAttributes SrA Inner Join " + RoleObject.TableName + " sor On sor.RoleID = SrA.RoleID Inner Join SecuirtyRoles R On R.RoleID = SrA.RoleID Where R.Active=1 and sor.EmployeeID=" + ID, null, DataCon.ConnectionString))
                        while (reader.Read())
                        {
                            RoleAttribute att = new RoleAttribute();
                            att.Fill(reader);
                            _rolesAttributes.Add(att);
                        }
                }
                return _rolesAttributes;
            }
        }

        /// <summary>
        /// True when one of the employee's roles grants the action on the object. The built-in
        /// system user may do everything.
        /// </summary>
        public virtual bool IsAuthorized(ActionType action, string ObjectCode)
        {
            // The system user skips the role query altogether.
            if (EmployeeType == EmployeeType.SystemUser) return true;
            // An attribute counts only when it is Valid, its action matches and its object code
            // matches ignoring case, so "cases" matches "CASES".
            return RolesAttributes.Exists(a => a.Valid && a.Action == action && string.Equals(a.ObjectCode, ObjectCode, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>
        /// As on the other objects, the check is the logged-in user's (a blank employee, as 001's
        /// POSPrinter asks on, stands for that user); with nobody logged in, this employee's.
        /// </summary>
        public override void AuthorizationCheck(ActionType action, string ObjectCode, int ObjectID)
        {
            // The exception names the user whose roles were checked, which may be the current user
            // rather than this employee.
            Employee user = ID == 0 && Services.CurrentUser != null ? Services.CurrentUser : this;
            if (!user.IsAuthorized(action, ObjectCode))
                throw new GAInvalidOperation(user.Name + " is not allowed to " + action + " " + ObjectCode);
        }

        #region Load and save

        public virtual bool Load(int EmployeeID)
        {
            // Returns what LoadRow returns, with Fill as the callback for the row.
            return LoadRow(Fill, null, "Select * from Employees Where ID=@ID", new SqlParameter("ID", EmployeeID));
        }

        /// <summary>
        /// Reads the columns the reader has, so the wider employee queries fill it too.
        /// </summary>
        public virtual new void Fill(IDataReader reader)
        {
            // Indexing the reader's columns by name lets a query with extra, missing or reordered
            // columns still fill the object.
            Dictionary<string, int> columns = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);
            // Going from the last column to the first keeps the earliest index for a repeated
            // name; with "ID" at 0 and 5, column 0 is used.
            for (int i = reader.FieldCount - 1; i >= 0; i--) columns[reader.GetName(i)] = i;
            // A mapped field whose column is absent keeps its current value.
            foreach (KeyValuePair<string, DBField> kv in gType.DataColumns)
                if (columns.ContainsKey(kv.Key)) kv.Value.SetValue(this, reader.GetValue(columns[kv.Key]));
            // Clears the caches so they are read again for the row just filled.
            _account = null;
            _settings = null;
            _rolesAttributes = null;
            _companyID = -1;
            // Marks the object clean so the values just read are not counted as edits.
            MarkClean();
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// A new employee gets its ledger account first and takes its ID.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            // With no connection, Save passes itself to OnConnection, and the body below runs with
            // the dcon it supplies.
            if (dcon == null) return OnConnection(null, Save);
            try
            {
                // Code reached during the save, such as ClockIn and ClockOut, uses DBContext. The
                // finally block clears it even when a step throws.
                DBContext = dcon;
                // A new employee first gets a ledger account and takes its AccountID as its ID, so
                // both tables share the key; an existing employee's account name is set to Name.
                if (ID == 0)
                {
                    ID = AccountCollection.CreateObjectAccount(0, Suffix, Name, "0-" + Suffix, DocumentType.Employee, ChartAccountType.PayrollLiability, 0, 0, dcon).AccountID;
                }
                else DbTools.ExecuteNonQuery("Update Accounts Set AccountName=@Name Where AccountID=@ID", DataCon.ConnectionString, new IDataParameter[] { new SqlParameter("Name", Name), new SqlParameter("ID", ID) }, dcon);
                // The Employees row is written only once the ID is known.
                int ret = base.Save(dcon);
                // Runs after the row exists, because SaveCredential updates that row and throws
                // for ID 0.
                if (_credentialChanged) SaveCredential(dcon);
                // Written only when Info was read.
                if (_info != null) _info.Save(ID, ContactInfoType.Employee, AddressType.General, dcon);
                return ret;
            }
            finally
            {
                DBContext = null;
            }
        }

        public virtual void SaveCredential()
        {
            SaveCredential(null);
        }

        /// <summary>
        /// Stores the user name and the password and code that are set.
        /// </summary>
        public virtual void SaveCredential(DataCon dcon)
        {
            // There is no row to update until the first Save has given the employee an ID.
            if (ID == 0) throw new GAInvalidOperation("Save the employee before its credential");
            // The user name is always written, and a null one is stored as DBNull.
            List<IDataParameter> parms = new List<IDataParameter> { new SqlParameter("ID", ID), new SqlParameter("UserName", (object)UserName ?? DBNull.Value) };
            string sql = "Update Employees Set UserName=@UserName";
            // With only Password set, the statement becomes "Update Employees Set
            // UserName=@UserName, Password=@Password Where ID=@ID".
            if (_password != null) { sql += ", Password=@Password"; parms.Add(new SqlParameter("Password", _password)); }
            if (_code != null) { sql += ", Code=@Code"; parms.Add(new SqlParameter("Code", _code)); }
            DbTools.ExecuteNonQuery(sql + " Where ID=@ID", DataCon.ConnectionString, parms.ToArray(), dcon);
            // Cleared so the next Save does not write the credentials again.
            _credentialChanged = false;
        }

        #endregion

        #region Login

        /// <summary>
        /// Logs in the employee whose code (PIN) this is and makes it the current user.
        /// </summary>
        public static Employee AuthnicateUser(string Code)
        {
            // An empty code is rejected before any query is run.
            if (string.IsNullOrEmpty(Code)) throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.InvalidLoginCredintail);
            return Login("Select ID, Active from Employees Where Code=@Code", new IDataParameter[] { new SqlParameter("Code", Code) }, Code, true);
        }

        /// <summary>
        /// Logs in by user name and password and makes the employee the current user.
        /// </summary>
        public static Employee AuthnicateUser(string UserName, string Password)
        {
            // The user name must not be empty; the password may be empty but not null.
            if (string.IsNullOrEmpty(UserName) || Password == null) throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.InvalidLoginCredintail);
            return Login("Select ID, Active from Employees Where UserName=@UserName and Password=@Password", new IDataParameter[] { new SqlParameter("UserName", UserName), new SqlParameter("Password", Password) }, Password, false);
        }

        static Employee Login(string sql, IDataParameter[] parms, string secret, bool byCode)
        {
            // An ID of 0 means no row matched. The loop stops at the first active row, so among
            // several matches an active one wins; if none is active, the last ID read stays and
            // InactiveEmployee is thrown.
            int found = 0;
            bool active = false;
            using (IDataReader reader = DbTools.ExecuteReader(sql, parms, DataCon.ConnectionString))
                while (!active && reader.Read())
                {
                    found = AConv.ToInt(reader[0]);
                    active = AConv.ToBool(reader[1], false);
                }
            // Unknown credentials are reported before an inactive account is.
            if (found == 0) throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.InvalidLoginCredintail);
            if (!active) throw new GAInvalidLogin(GAInvalidLogin.InvalidLoginType.InactiveEmployee);
            Employee emp = new Employee(found, true);
            // Keeps the secret that was used and nulls the other. Because the fields are set
            // directly, _credentialChanged stays false and Save will not write them.
            emp._code = byCode ? secret : null;
            emp._password = byCode ? null : secret;
            emp.LoggedIn = true;
            // The same timestamp goes into memory and into the row, and the update runs with no
            // dcon.
            emp.LastLogin = DateTime.Now;
            DbTools.ExecuteNonQuery("Update Employees Set LastLogin=@Now Where ID=@ID", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter("Now", emp.LastLogin), new SqlParameter("ID", found) }, null);
            // Marks the object clean so the login stamp does not count as an edit.
            emp.MarkClean();
            // From here on AuthorizationCheck on a blank employee uses this user.
            Services._currentUser = emp;
            Dramelio.Logging.LogItems.Add(emp.Name + " logged in", ActionType.LogIn, found, GADocumentType.Employee);
            Services.RaiseUserLogInEvent(found);
            return emp;
        }

        /// <summary>
        /// The built-in system user, created when missing.
        /// </summary>
        public static Employee GetDefSysUser()
        {
            // Takes the first ID found for the SystemUser type; a missing or non-positive result
            // falls through to GetSysUser.
            object id = DbTools.ExecuteScaller("Select ID from Employees Where EmployeeType=" + (int)EmployeeType.SystemUser, null, DataCon.ConnectionString);
            if (AConv.ToInt(id) > 0) return new Employee(AConv.ToInt(id), true);
            return EmployeeCollection.GetSysUser();
        }

        public virtual Employee GetDefaultSysOnlineUser()
        {
            return GetDefSysUser();
        }

        #endregion

        #region Time sheet and pay

        public virtual bool IsClockedIn
        {
            get
            {
                // An open entry is one that is not archived, has a ClockIn and has no ClockOut.
                return AConv.ToInt(DbTools.ExecuteScaller("Select Count(*) from EmployeesTimeSheet Where EmployeeID=" + ID + " and ArchiveID Is Null and ClockIn Is Not Null and ClockOut Is Null", null, DataCon.ConnectionString)) > 0;
            }
        }

        public virtual void ClockIn()
        {
            // An employee who is already clocked in does not get a second entry.
            if (IsClockedIn) return;
            // The new entry starts with 0 hours until ClockOut. It runs on DBContext when reached
            // from Save, and otherwise on the connection OnConnection gives.
            OnConnection(DBContext, dcon => DbTools.ExecuteNonQuery("Insert Into EmployeesTimeSheet (EmployeeID, ClockIn, TotalHours) Values (@ID, @Now, 0)", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter("ID", ID), new SqlParameter("Now", DateTime.Now) }, dcon));
        }

        /// <summary>
        /// Closes the open time entries at the present time and stores their hours.
        /// </summary>
        public virtual void ClockOut()
        {
            OnConnection(DBContext, dcon =>
            {
                // One timestamp is used for every entry closed in this call.
                DateTime now = DateTime.Now;
                // The open entries are gathered first and updated after the reader is closed,
                // because the reader holds the connection while it is open.
                List<KeyValuePair<int, DateTime>> open = new List<KeyValuePair<int, DateTime>>();
                using (IDataReader reader = DbTools.ExecuteReader("Select EmployeeTimeSheetID, ClockIn from EmployeesTimeSheet Where EmployeeID=" + ID + " and ArchiveID Is Null and ClockIn Is Not Null and ClockOut Is Null", null, DataCon.ConnectionString, dcon))
                    while (reader.Read())
                        open.Add(new KeyValuePair<int, DateTime>(reader.GetInt32(0), reader.GetDateTime(1)));
                // Hours are rounded to two places: from 9:00 to 17:20 gives 8.333…, stored as
                // 8.33.
                foreach (KeyValuePair<int, DateTime> entry in open)
                    DbTools.ExecuteNonQuery("Update EmployeesTimeSheet Set ClockOut=@Now, TotalHours=@Hours Where EmployeeTimeSheetID=@EntryID", DataCon.ConnectionString,
                        new IDataParameter[] { new SqlParameter("Now", now), new SqlParameter("Hours", Math.Round((decimal)(now - entry.Value).TotalHours, 2)), new SqlParameter("EntryID", entry.Key) }, dcon);
            });
        }

        /// <summary>
        /// Prices the hours of the entries not yet paid, of the open day or of the archive, at the
        /// hourly rate.
        /// </summary>
        public virtual void CalculateCurrentSalary(DataCon dcon, int ArchiveID)
        {
            // Sets SalaryValue to TotalHours times HourlyRate for unpaid entries that are either
            // in the open day or in the given archive; 8.33 hours at 12.50 gives 104.125.
            OnConnection(dcon, con => DbTools.ExecuteNonQuery("Update EmployeesTimeSheet Set SalaryValue = TotalHours * @Rate Where EmployeeID=@ID and PayrollPaymentID Is Null and (ArchiveID Is Null or ArchiveID=@ArchiveID)",
                DataCon.ConnectionString, new IDataParameter[] { new SqlParameter("Rate", HourlyRate), new SqlParameter("ID", ID), new SqlParameter("ArchiveID", ArchiveID) }, con));
        }

        /// <summary>
        /// Pays the employee by check from an account: credit the account, debit the employee.
        /// </summary>
        public virtual Check MakePayment(int FromAccountID, decimal Amount, string Memo, string CheckNum)
        {
            // The check is drawn from FromAccountID to the employee's ID as an EmployeeCheck dated
            // today.
            Check chk = new Check(FromAccountID, ID, Amount, CheckType.EmployeeCheck, Name, DateTime.Today, DateTime.MinValue);
            chk.CheckNum = CheckNum;
            chk.Memo = Memo;
            // The whole amount goes on one expense line against the employee expense account.
            chk.Expenses.Add(Accountant.accEmployeeExpense.AccountID, Amount, 0, Memo);
            // The check is saved at once, so the returned check is already stored.
            chk.Save();
            return chk;
        }

        public virtual void AdjustAccount(decimal AdjustmentAmount)
        {
            // The adjustment is applied to the ledger account that shares this employee's ID.
            Accountant.AdjustAccount(ID, AdjustmentAmount);
        }

        #endregion

        public override string ToString()
        {
            return Name;
        }
    }

    /// <summary>
    /// The settings of one employee, read and written by name.
    /// </summary>
    [Serializable]
    public class EmployeeSettingCollection : List<EmployeeSetting>
    {
        public virtual string GetValue(string SettingName, string defaultValue)
        {
            return EmployeeSettingExtenstion.GetValue(this, SettingName, defaultValue);
        }

        /// <summary>
        /// The ID is passed through unchanged with the name and value.
        /// </summary>
        public virtual void SetValue(int ID, string SettingName, string SettingValue)
        {
            EmployeeSettingExtenstion.SetValue(this, ID, SettingName, SettingValue);
        }
    }
}
