/*
 * Reads and writes employee clock-in and clock-out rows in the EmployeesTimeSheet table. The
 * static Search methods append a where clause to the base query from Sqls.GetIt(SQPE.EmpTimeSheet)
 * and can add a checked order by. They then fill a new collection through PopulateFromReader,
 * which calls EmployeeTimeEntry.Fill for each row. EmployeeTimeEntry maps one row plus
 * EmployeeName and TotalSalary, which only that query supplies. AddEntry saves a new entry and
 * then has the employee's salary recalculated for its archive, while Delete removes a row and then
 * calls ArchiveEmployeeComissions for its ArchiveID.
 */
using System;
using System.Collections.Generic;
using System.Text;
using Dramelio.Data.Attributes;
using System.Xml.Serialization;
using System.Data;
using Dramelio.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.ComponentModel;
using Dramelio.Common.SQLS;
using Dramelio.Data.Tools;
using System.Text.RegularExpressions;

namespace Dramelio.Model.Employees
{
    public class EmployeeTimeEntrieCollection : SortBList<EmployeeTimeEntry>
    {
        /// <summary>
        /// Set only by the constructor that takes an Employee; the Search methods build collections
        /// with the parameterless constructor, so there it stays null.
        /// </summary>
        private Employee _ParentEmployee;

        public EmployeeTimeEntrieCollection(Employee Emp)
            : base(new List<EmployeeTimeEntry>())
        {
            _ParentEmployee = Emp;
        }
        public EmployeeTimeEntrieCollection()
            : base(new List<EmployeeTimeEntry>())
        {
        }




        public void Load(DateTime fromDate, DateTime ToDateTime)
        {

        }

        /// <summary>
        /// Clears the list first, so the collection holds exactly the rows of the latest query;
        /// parms may be null when the SQL has no placeholders.
        /// </summary>
        private void PopulateFromReader(string sql, SqlParameter[] parms)
        {


            base.Clear();
            using (IDataReader reader = DbTools.ExecuteReader(sql, parms, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                  EmployeeTimeEntry myEntry = new EmployeeTimeEntry();
                 
                        myEntry.Fill(reader);
                        this.Add(myEntry);
                    
                }
            }
        }

       



        /// <summary>
        /// Each comma-separated term must be a plain or [bracketed] name, optionally dotted and
        /// followed by asc or desc. 'ClockIn desc, [Employee Name]' passes, while 'ClockIn + 1' or
        /// 'len(x)' throws ArgumentException before any SQL runs.
        /// </summary>
        private static void CheckOrderBy(string orderBy)
        {
            foreach (string term in orderBy.Split(','))
            {
                if (!Regex.IsMatch(term, @"^\s*(\[[^\]]+\]|[A-Za-z_][A-Za-z0-9_]*)(\.(\[[^\]]+\]|[A-Za-z_][A-Za-z0-9_]*))*(\s+(asc|desc))?\s*$", RegexOptions.IgnoreCase))
                {
                    throw new ArgumentException("Invalid sort expression.", "orderBy");
                }
            }
        }

        public static EmployeeTimeEntrieCollection Search(DateTime FromDate, DateTime ToDate)
        {
            // EmployeeID 0 skips the employee filter, so this returns unarchived entries for all
            // employees whose ClockIn lies in the range, sorted by EmployeeID.
            return Search( 0, FromDate, ToDate,false," EmployeeID") ;
        }

        /// <summary>
        /// Builds the where clause in a fixed order: the optional employee filter, then the ClockIn
        /// range, then the archive test.
        /// </summary>
        public static EmployeeTimeEntrieCollection Search(int EmployeeID, DateTime FromDate, DateTime ToDate,bool Archived, string orderBy)
        {
            string sql = Sqls.GetIt(SQPE.EmpTimeSheet);
            sql += " Where ";
            string sqlWhere="";

            if (EmployeeID > 0)
            {
                sqlWhere += " EmployeeID = " + EmployeeID;
            }

            if (!String.IsNullOrEmpty(sqlWhere))
            {
                sqlWhere = sqlWhere + " and ";
            }
            // Between includes both ends, so an entry clocked in exactly at FromDate or ToDate is
            // returned.
            sqlWhere = sqlWhere + " Clockin Between @FromDate And @Todate ";

            // The range condition always leaves sqlWhere non-empty, so this and is always added.
            // For example, EmployeeID 5 with Archived false gives ' EmployeeID = 5 and  Clockin
            // Between @FromDate And @Todate  and  archiveid is null '.
            if (!String.IsNullOrEmpty(sqlWhere))
            {
                sqlWhere = sqlWhere + " and ";
            }
        
            if (Archived )
            {
                sqlWhere = sqlWhere + " archiveid is not Null ";            
            }
            else
            {
                sqlWhere = sqlWhere + " archiveid is null ";
            }

            sql = sql + sqlWhere; 
            if (orderBy != null && !String.IsNullOrEmpty(orderBy)  )
            {
                CheckOrderBy(orderBy);
                sql = sql + " order by " + orderBy;
            }

            // Binds the two dates to the date placeholders in the clause, while the employee id is
            // written into the SQL text itself.
            SqlParameter [] parms = new SqlParameter[] {new SqlParameter("FromDate", FromDate),new SqlParameter("todate", ToDate)};
            EmployeeTimeEntrieCollection list = new EmployeeTimeEntrieCollection();
            list.PopulateFromReader(sql, parms);
            return list;
        }

        /// <summary>
        /// Selects by archive rather than by date; EmployeeID 0 again means all employees.
        /// </summary>
        public static EmployeeTimeEntrieCollection Search(int EmployeeID, int ArchiveID, string orderBy)
        {
            string sql = Sqls.GetIt(SQPE.EmpTimeSheet);
            sql += " Where ";
            string sqlWhere = "";
            if (EmployeeID > 0)
            {
                sqlWhere += " EmployeeID = " + EmployeeID;
            }

          

            if (!String.IsNullOrEmpty(sqlWhere))
            {
                sqlWhere = sqlWhere + " and ";
            }

            // ArchiveID 0 is the open business day, whose rows have no archive id yet.
            sqlWhere = sqlWhere + (ArchiveID == 0 ? " archiveid is null " : " archiveid   =" + ArchiveID);

            sql = sql + sqlWhere;
            if (orderBy != null && !String.IsNullOrEmpty(orderBy))
            {
                CheckOrderBy(orderBy);
                sql = sql + " order by " + orderBy;
            }

          
            EmployeeTimeEntrieCollection list = new EmployeeTimeEntrieCollection();
            // This query has no placeholders, so no parameter array is passed.
            list.PopulateFromReader(sql, null);
            return list;
        }

    }


    /// <summary>
    /// EmployeeName and TotalSalary carry no DBField attribute and are set only by Fill from the
    /// search query.
    /// </summary>
    [Serializable()]
    [XmlRoot("EmployeesTimeSheet")]
    [DBTable("EmployeesTimeSheet", new String[] { "EmployeeTimeSheetID" }, "EmployeeTimeSheetID", "FillPricekey")]
    public class EmployeeTimeEntry : TORVARABase
    {
        [DBField("EmployeeTimeSheetID", System.Data.SqlDbType.Int, false, false)]
        [Browsable(false)]

        public virtual int EmployeeTimeSheetID
        {
            get
            {
                return _employeeTimeSheetID;
            }
            protected set
            {
                _employeeTimeSheetID = value;
            }
        }

        [Browsable(false)]
        [DBField("EmployeeID", System.Data.SqlDbType.Int, false, false)]
        public virtual int EmployeeID
        {
            get
            {
                return _employeeID;
            }
            set
            {
                _employeeID = value;
            }
        }

        // Nullable in the table; when the column is NULL, Fill leaves this property at 0, and the
        // archive Search treats 0 as archiveid is null.
        [Browsable(false)]
        [DBField("ArchiveID", System.Data.SqlDbType.Int, true, false)]
        public virtual int ArchiveID
        {
            get
            {
                return _archiveid;
            }
            set
            {
                _archiveid = value;
            }
        }
        [DBField("ClockIn", System.Data.SqlDbType.DateTime, true, false)]
        public virtual DateTime ClockIn
        {
            get
            {
                return _ClockIn;
            }
            set
            {
                _ClockIn = value;
            }
        }
        [DBField("ClockOut", System.Data.SqlDbType.DateTime, true, false)]
        public virtual DateTime ClockOut
        {
            get
            {
                return _ClockOut;
            }
            // Settable only inside this class, by Fill and AddEntry.
            protected set
            {
                _ClockOut = value;
            }
        }

        public virtual string EmployeeName
        {
            get
            {
                return _EmployeeName;
            }
            protected set
            {
                _EmployeeName = value;
            }
        }


        [DBField("TotalHours", System.Data.SqlDbType.Decimal, true, false)]
        public virtual decimal TotalHours
        {
            get
            {
                return _TotalHours;
            }
            set
            {
                _TotalHours = value;
            }
        }

        public virtual decimal TotalSalary
        {
            get
            {
                return _TotalSalary;
            }
            protected set
            {
                _TotalSalary = value;
            }
        }


        [DBField("PayrollPaymentID", System.Data.SqlDbType.Int, true, false)]
        [Browsable(false)]
        public virtual int PayrollPaymentID
        {
            get
            {
                return _PayrollPaymentID;
            }
            set
            {
                _PayrollPaymentID = value;
            }
        }


        private bool Load(int EmployeeTimeEntryClsID)
        {
            return Load("where EmployeeTimeSheetID =" + EmployeeTimeEntryClsID.ToString());
        }



        // Reads columns 0 to 6 and 8 by ordinal and salaryvalue by name, so the EmpTimeSheet query
        // must keep that layout; ordinal 7 is not read. Nullable columns are skipped when NULL and
        // keep their current value, so an open shift with no ClockOut leaves DateTime.MinValue on
        // a new object.
        public virtual void Fill(IDataReader reader)
        {
           
            EmployeeTimeSheetID = reader.GetInt32(0);
            EmployeeID = reader.GetInt32(1);
            if (!(reader.IsDBNull(2)))
            ArchiveID = reader.GetInt32(2);
            if (!(reader.IsDBNull(3)))
            ClockIn = reader.GetDateTime(3);
            if (!(reader.IsDBNull(4)))
            ClockOut = reader.GetDateTime(4);
            if (!(reader.IsDBNull(5)))
            TotalHours = reader.GetDecimal(5);
            if (!(reader.IsDBNull(6)))
            PayrollPaymentID = reader.GetInt32(6);
            if (!(reader.IsDBNull(8)))
            EmployeeName = reader.GetString(8);
            if (!(reader["salaryvalue"] is DBNull))
            TotalSalary = Convert.ToDecimal(reader["salaryvalue"]);
        }

        // Deletes the row first and then calls ArchiveEmployeeComissions with this entry's
        // ArchiveID. If that second call fails, the row is already gone and the exception still
        // reaches the caller.
        public virtual void Delete()
        {

            this.Delete(" where EmployeeTimeSheetID =" + this.EmployeeTimeSheetID ); 

            try
            {
                Dramelio.Financial.Archive arc = new Dramelio.Financial.Archive(); 

                arc.ArchiveEmployeeComissions(this.ArchiveID); 
            }
            catch (Exception ex)
            {

                throw ex;
            }
        }






        // Derives ClockOut from the hours: a clockIn of 09:00 with totalhours 7.5 gives a ClockOut
        // of 16:30. The salary recalculation for the same archive runs only after the entry has
        // been saved.
        public static void AddEntry(int archiveid ,decimal totalhours, int employeeid, DateTime clockIn)
        {
            DateTime clockout;
            clockout = clockIn.AddHours((double )totalhours);
            EmployeeTimeEntry employeeEntry = new EmployeeTimeEntry();
            employeeEntry.ClockIn = clockIn;
            employeeEntry.EmployeeID = employeeid; 
            employeeEntry.ArchiveID = archiveid; 
            employeeEntry.ClockOut = clockout;
            employeeEntry.TotalHours = totalhours;
            employeeEntry.Save();
            Employee emp = new Employee(employeeid, true);
            emp.CalculateCurrentSalary(null, archiveid);
        }

        private int _employeeTimeSheetID;
        private int _employeeID;
        private int _archiveid;
        private DateTime _ClockIn;
        private DateTime _ClockOut;
        private string _EmployeeName;
        private decimal _TotalHours;
        private decimal _TotalSalary;
        private int _PayrollPaymentID;




    }
}
