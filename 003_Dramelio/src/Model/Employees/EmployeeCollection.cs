/*
 * Holds a list of Employee objects for data binding and iteration, and supplies static loaders
 * that fill new collections from the Employees tables. These loaders cover users by active flag,
 * notification recipients, unsynced accounts and employees with open or archived clock-ins.
 * Employees added through Add are marked dirty, so Dirty reports whether any held employee needs
 * saving, and removed employees are kept in RemovedUs. Loaders either Fill a new Employee from
 * each reader row or construct one from an ID. GetSysUser finds or creates the system user and
 * stores it as the current user in Common.Services, and GetUserName caches names in a static
 * dictionary.
 */
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using Dramelio.Model.Employees.Commissions;

namespace Dramelio.Model.Employees
{
    [System.Serializable]
    public class EmployeeCollection : System.Collections.IEnumerable, System.ComponentModel.IListSource
    {
        // Grids bind to the list itself.
        bool System.ComponentModel.IListSource.ContainsListCollection { get { return false; } }
        /// <summary>
        /// Returns the live backing list, so a bound grid sees and edits the same list the
        /// collection uses.
        /// </summary>
        System.Collections.IList System.ComponentModel.IListSource.GetList() { return _internalCollection; }
        static bool _BusyLoadLastLogin = false;
        /// <summary>
        /// Backing list; readonly only fixes the reference, which is set here or by the list
        /// constructor, while the list contents can still change.
        /// </summary>
        readonly List<Employee> _internalCollection = new List<Employee>();
        /// <summary>
        /// Receives every employee taken out through Remove, including each one removed by Clear or
        /// by PopulateFromReader.
        /// </summary>
        public ArrayList RemovedUs = new ArrayList();
        internal bool loaded = false;
        internal bool waitLoading = false;
        /// <summary>
        /// Static name cache for GetUserName, created on first use and shared by every caller.
        /// </summary>
        static Dictionary<int, string> empNames;
        #region Public Properties


        #endregion


        #region Construction and Finalization
        public EmployeeCollection()
        {
        }
        public EmployeeCollection(List<Employee> employeeCollection)
        {
            // Stores the caller's list reference, so later changes made through either that list
            // or this collection show in both.
            this._internalCollection = employeeCollection;
        }
        #endregion

        /// <summary>
        /// True as soon as any held employee has its dirty flag set; Add sets that flag, so a
        /// collection filled through Add reports true right after loading.
        /// </summary>
        public virtual bool Dirty
        {
            get
            {
                foreach (Employee Us in _internalCollection)
                {
                    if (Us.dirty)
                    {
                        return true;
                    }
                }
                return false;
            }
        }
        #region Public Methods
        public Employee this[int index]
        {
            get
            {
                return _internalCollection[index];
            }
        }
        internal static string baseSQL
        {
            get
            {
                string sql = Sqls.GetIt(SQPE.EmpBase);
                return sql;

            }

        }
        public int Count
        {
            get
            {
                return _internalCollection.Count;
            }
        }
        public IEnumerator GetEnumerator()
        {
            return _internalCollection.GetEnumerator();


        }



        /// <summary>
        /// With PreventDuplication, an employee is skipped when any held one has the same ID or the
        /// same Name; the non-short-circuit | evaluates both comparisons. Otherwise duplicates are
        /// allowed. Either way, an added employee is marked dirty.
        /// </summary>
        public void Add(Employee Us, bool PreventDuplication = false)
        {
            if (PreventDuplication)
            {
                foreach (Employee US1 in _internalCollection)
                {
                    if ((US1.ID == Us.ID) | (US1.Name == Us.Name))
                    {
                        return;
                    }
                }
            }
            Us.dirty = true;
            _internalCollection.Add(Us);



        }
        /// <summary>
        /// Appends the caller's condition to the base employee query after " and ". Example:
        /// Load("where Active=1") strips the lowercase "where " and appends " and Active=1". Rows
        /// are added to the existing contents without clearing them first.
        /// </summary>
        public void Load(string Condition = "")
        {
            string sql = Sqls.GetIt(SQPE.EmpsBase);
            Condition = Condition.Replace("where ", " ");
            Condition = Condition.Trim();
            sql += Condition == "" ? "" : " and " + Condition;

            // The whole SQL is lowercased for the check, so an ORDER BY in any casing, including
            // one inside the condition, suppresses the default sort by name.
            if (sql.ToLower().IndexOf("order by") == -1)
            {
                sql += " order by name";
            }
            using (IDataReader rdr = DbTools.ExecuteReader(sql, null, Common.Services.ConnectionString))
            {
                while (rdr.Read())
                {
                    Employee Us = new Employee();
                    Us.Fill(rdr);
                    Add(Us);
                }
            }
        }


        public void Remove(Employee Us)
        {
            _internalCollection.Remove(Us);
            RemovedUs.Add(Us);



        }

        /// <summary>
        /// Removes from the front until the list is empty, routing each employee through Remove so
        /// that every one lands in RemovedUs.
        /// </summary>
        public void Clear()
        {
            while (_internalCollection.Count > 0)
            {
                Remove(_internalCollection[0]);
            }

        }


        #endregion
        #region Static Methods

        public static Employee GetDefaultSysOnlineUser()
        {
            Employee en = new Employee();
            Employee user = en.GetDefaultSysOnlineUser();
            return user;
        }
        /// <summary>
        /// Looks up the employee whose EmployeeType is SystemUser. When none is found (null, DBNull
        /// or 0), it creates one inside a single DataCon transaction.
        /// </summary>
        public static Employee  GetSysUser()
        {
            object sysUserId = DbTools.ExecuteScaller("Select ID from Employees where EmployeeType="+(int)EmployeeType.SystemUser, null, DataCon.ConnectionString);
            Employee Emp = new Employee();
            if (sysUserId == null || AConv.IsDBNull(sysUserId) || AConv.ToInt(sysUserId)== 0)//NEw
            {
                DataCon con = new DataCon(DataCon.ConnectionString);
                try
                {
                    // An Accounts row is inserted first because the new employee reuses that row's
                    // identity value as its own ID.
                    con.CommandText = "INSERT INTO  Accounts ( CreateDate,  [AccountNumber] ,[AccountName] ,[Active],DocumentType,OpenBalance,ChartAccountType,CreditLimit ) VALUES ( GetDate(),  'SystemUser','SystemUser',0 ,0 ,0,0,0)";
                    con.ExecuteNonQuery();
                    // @@Identity is read on the same connection right after the insert, which
                    // gives the new Accounts ID used for the employee and the company link.
                    con.CommandText = "Select @@Identity AS ID from Accounts";
                    int RolID = con.ExecuteScalar().ToInt();

                    con.CommandText = "INSERT INTO Employees ([ID],[Name], [Active],[EmployeeType] )VALUES(" + RolID + ",'SystemUser' ,0,0 )";
                    con.ExecuteNonQuery();
                    // Links the new account to the company in Common.Services.CurrentCompanyID.
                    con.CommandText = "INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID )VALUES(" + Common.Services.CurrentCompanyID + "," + RolID + ")";
                    con.ExecuteNonQuery();
                    con.Commit();
                    // The employee is loaded and given credentials only after Commit. If any step
                    // throws, RollBack runs and the exception is rethrown, and finally closes the
                    // connection in both cases.
                    Emp = new Employee(RolID, true);
                    Emp.UserName = "SystemUser";
                    Emp.Code = "-1233";
                    Emp.SaveCredential();

                }
                catch (System.Exception)
                {
                    con.RollBack();
                    throw;
                }
                finally
                {
                    con.Close();
                }

            }
            else//Existing
            {
                Emp = new Employee(AConv.ToInt(sysUserId), true);
            }
            // Both paths end here: the system user is set inactive on this object and becomes the
            // current user in Common.Services.
            Emp.Active = false;
            Common.Services._currentUser = Emp;
            return Emp;
        }
        /// <summary>
        /// Loads through Load with the condition Active=0 or Active=1.
        /// </summary>
        public static EmployeeCollection GetUsers(bool Active)
        {
            EmployeeCollection EmployeeCollection = new EmployeeCollection();
            EmployeeCollection users = EmployeeCollection;
            users.Load("Active=" + (Active == false ? 0 : 1));
            return EmployeeCollection;
        }
        /// <summary>
        /// Clears first, so existing employees move to RemovedUs, then fills from the reader with
        /// duplicates allowed.
        /// </summary>
        void PopulateFromReader(string st, SqlParameter[] Parms)
        {
            Clear();
            using (IDataReader rdr = DbTools.ExecuteReader(st, Parms, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    Employee Us = new Employee();
                    Us.Fill(rdr);
                    Add(Us,false);
                }
            }
        }

        /// <summary>
        /// Selects active employees with Mailerrors set, then calls Employee.Load once for each
        /// returned ID before adding it.
        /// </summary>
        public static EmployeeCollection NotifyErrorUsers()
        {
            EmployeeCollection employeeCollection = new EmployeeCollection();
            System.Data.DataSet dt = Common.Services.FillDataSet(@"Select ID from Employees Where active =1 and  Mailerrors=1", false);
            foreach (System.Data.DataRow dr in dt.Tables[0].Rows)
            {
                Employee e = new Employee();
                e.Load(AConv.ToInt(dr["ID"]));

                employeeCollection.Add(e);
            }

            return employeeCollection;

        }
        /// <summary>
        /// Same pattern as NotifyErrorUsers, selecting active employees with MailNotifiyNewCases
        /// set.
        /// </summary>
        public static EmployeeCollection NotfiyNewCaseUsers()
        {
            EmployeeCollection employeeCollection = new EmployeeCollection();
            System.Data.DataSet dt = Common.Services.FillDataSet(@"Select ID from Employees Where active =1 and  MailNotifiyNewCases=1", false);
            foreach (System.Data.DataRow dr in dt.Tables[0].Rows)
            {
                Employee e = new Employee();
                e.Load(AConv.ToInt(dr["ID"]));

                employeeCollection.Add(e);
            }

            return employeeCollection;

        }



        /// <summary>
        /// Returns the cached name when present. Otherwise it queries Employees by ID, caches a
        /// name that is found and returns it. An unknown ID returns null and is not cached, so it
        /// is queried again on every call.
        /// </summary>
        public static string GetUserName(int ID)
        {
            object name = null;
            try
            {


                if (empNames == null)
                {
                    empNames = new Dictionary<int, string>();
                }

                if (empNames.ContainsKey(ID) && empNames[ID] != null)
                {
                    return empNames[ID];
                }
            }
            catch (System.Exception )
            {
                //Do Nothing
            }
            name=DbTools.ExecuteScaller("Select Name from Employees where ID=" + ID, null, DataCon.ConnectionString);
            if (name != null && !AConv.IsDBNull(name))
            {
                empNames.Add(ID, name.ToString());
                return name.ToString();
            }

            return null;
        }
        /// <summary>
        /// Parameterized lookup by exact name; a null name is sent as an empty string, and no match
        /// returns 0.
        /// </summary>
        public static int GetUserID(string Name)
        {
            SqlParameter[] parms = new SqlParameter[] { new SqlParameter("@Name", (object)Name ?? string.Empty) };
            object id = DbTools.ExecuteScaller("Select ID from Employees where Name=@Name", parms, DataCon.ConnectionString);
            return (id == null || AConv.IsDBNull(id)) ? 0 : id.ToInt();

        }
        /// <summary>
        /// Selects employees whose joined account has SyncStatus 0, excluding the system user type,
        /// and loads them through PopulateFromReader.
        /// </summary>
        void LoadSynced()
        {
            string st = "Select * from Employees Inner Join Accounts On EMployees.ID  = Accounts.AccountID  where Accounts.SyncStatus=0 and EmployeeType <>" + (int)EmployeeType.SystemUser;
            PopulateFromReader(st, null);
        }
        public static EmployeeCollection GetUnSynced()
        {
            EmployeeCollection termCollection = new EmployeeCollection();
            termCollection.LoadSynced();
            return termCollection;
        }

        /// <summary>
        /// With no employees in the global commission, no query is run and the count is 0.
        /// </summary>
        public static int GetClockedInCount(GlobalComission glblCommision)
        {
            string idCondition = null;

            // Joins the IDs with commas: IDs 4, 7 and 9 give "4,7,9", which then becomes "
            // EmployeeID In (4,7,9)".
            for (int i = 0; i <= glblCommision.Employees.Count - 1; i++)
            {

                idCondition = idCondition + glblCommision.Employees[i].ID;
                if (i < glblCommision.Employees.Count - 1)
                {
                    idCondition = idCondition + ",";
                }
            }
            if (string.IsNullOrEmpty(idCondition))
            {
                return 0;
            }
            idCondition = " EmployeeID In (" + idCondition + ")";
            string sql = null;
            // Counts open shifts, meaning rows that are not archived, are clocked in and are not
            // yet clocked out.
            sql = Sqls.GetIt(SQPE.EmpsCount) + " Where ARchiveID iS Null and ClockIn Is Not Null and ClockOut Is Null ";
            sql += " And " + idCondition;
            object count = DbTools.ExecuteScaller(sql, null, DataCon.ConnectionString);
            return (count == null || AConv.IsDBNull(count)) ? 0 : count.ToInt();

        }
        /// <summary>
        /// Same open-shift count, but across all employees with no ID filter.
        /// </summary>
        public static int GetClockedInCount()
        {
            string sql = Sqls.GetIt(SQPE.EmpsCount)+" Where ARchiveID iS Null and ClockIn Is Not Null and ClockOut Is Null " ;
            object count = DbTools.ExecuteScaller(sql, null, DataCon.ConnectionString);
            return (count == null || AConv.IsDBNull(count)) ? 0 : count.ToInt();

        }
        public static EmployeeCollection GetClockedInEmployees(GlobalComission GlbCom)
        {
            // MinValue and 0 select the open-shift branch of the four-argument overload.
            EmployeeCollection emps = GetClockedInEmployees(GlbCom, System.DateTime.MinValue, 0);
            return emps;
        }
        public static EmployeeCollection GetClockedInEmployees(GlobalComission GlbCom, System.DateTime Dt, int ARchiveID)
        {
            // Opens its own connection and closes it in finally, even when the query throws.
            DataCon D = new DataCon(Common.Services.ConnectionString);
            try
            {
                EmployeeCollection emps = GetClockedInEmployees(GlbCom, Dt, ARchiveID, D);
                return emps;
            }
            finally
            {
                D.Close();
            }

        }
        /// <summary>
        /// Chooses the query by argument. A positive ArchiveID takes priority and lists the
        /// clocked-in rows of that archive. Otherwise, MinValue lists open unarchived shifts, and
        /// any other date lists archived rows whose BusinessDate falls on Dt's day. An empty
        /// employee list skips the query and returns an empty collection.
        /// </summary>
        public static EmployeeCollection GetClockedInEmployees(GlobalComission GlbCom, System.DateTime Dt, int ARchiveID, DataCon con)
        {

            string idCondition = null;

            for (int i = 0; i <= GlbCom.Employees.Count - 1; i++)
            {

                idCondition = idCondition + GlbCom.Employees[i].ID;
                if (i < GlbCom.Employees.Count - 1)
                {
                    idCondition = idCondition + ",";
                }
            }
            EmployeeCollection employeeCollection = new EmployeeCollection();
            if (!string.IsNullOrEmpty(idCondition))
            {
                idCondition = " EmployeeID In (" + idCondition + ")";
                string sql = null;
                SqlParameter[] Parm = new SqlParameter[] { };
                if (ARchiveID > 0)
                {
                    sql = Sqls.GetIt(SQPE.EmpsTimeSheet) + " where ArchiveID ="+ARchiveID+"  and ClockIn is Not Null   " ;
                }
                else if (Dt == System.DateTime.MinValue)
                {

                    sql = Sqls.GetIt(SQPE.EmpsTimeSheet) + " where ArchiveID is null and ClockIn is Not Null and ClockOut Is Null ";
                }
                else
                {
                    sql = Sqls.GetIt(SQPE.EmpsArchTimeSheet) + " where  ClockIn is Not Null ";
                    sql += " And Arc.BusinessDate > @dt and Arc.BusinessDate < @dt2 ";
                    // For a day D at any time, Dt becomes D at 00:00 and Dt2 becomes D at
                    // 23:59:59. The strict comparisons then take business dates after midnight and
                    // before the final second.
                    Dt = new System.DateTime(Dt.Year, Dt.Month, Dt.Day, 0, 0, 0);
                    Dt = Dt.AddDays(1);
                    System.DateTime Dt2 = Dt.AddSeconds(-1);
                    Dt = Dt.AddDays(-1);
                    Parm = new SqlParameter[] { new SqlParameter("Dt", Dt), new SqlParameter("Dt2", Dt2) };

                }


                try
                {
                    // The employee filter is appended last, after the WHERE clause built by each
                    // branch.
                    sql = sql + " and " + idCondition;
                    using (IDataReader rdr = DbTools.ExecuteReader(sql, Parm, DataCon.ConnectionString, con))
                    {
                        while (rdr.Read())
                        {
                            Employee Us = new Employee();
                            Us.Fill(rdr);
                            employeeCollection.Add(Us,false);
                        }
                    }
                }
                catch (System.Exception)
                {
                    throw;
                }

            }

            return employeeCollection;
        }
        /// <summary>
        /// Fills each employee directly from the columns of the EmpClockedInID rows.
        /// </summary>
        public static EmployeeCollection GetClockedInEmployeesID()
        {
            EmployeeCollection termCollection = new EmployeeCollection();
            using (IDataReader rdr = DbTools.ExecuteReader( Sqls.GetIt( SQPE.EmpClockedInID), null, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    Employee Us = new Employee();
                    Us.Fill(rdr);
                    termCollection.Add(Us);
                }
            }
            return termCollection;
        }
        /// <summary>
        /// Runs the same query as GetClockedInEmployeesID, but builds each employee from the first
        /// column as an ID through the (int, true) constructor.
        /// </summary>
        public static EmployeeCollection GetClockedInEmployees()
        {
            EmployeeCollection termCollection = new EmployeeCollection();
            using (IDataReader rdr = DbTools.ExecuteReader(Sqls.GetIt(SQPE.EmpClockedInID), null, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    Employee Us = new Employee(rdr.GetInt32(0),true);
                    termCollection.Add(Us);
                }
            }
            return termCollection;
        }
        /// <summary>
        /// Insert and AddRange bypass Add, so the employees they add are not marked dirty and not
        /// checked for duplicates.
        /// </summary>
        public void Insert(int i, Employee employee)
        {
            _internalCollection.Insert(i, employee);
        }
        public int IndexOf(Employee employee)
        {
            return _internalCollection.IndexOf(employee);


        }
        public void AddRange(List<Employee> employees)
        {
            _internalCollection.AddRange(employees);
        }
        #endregion

    }
}
