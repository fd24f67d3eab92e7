using System;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Model.Employees;
using Dramelio.Order.OrderItems;

namespace Dramelio.Order
{
    /// <summary>
    /// An employee serving a case (a row of CasesUsers); one of them is the case's main server.
    /// </summary>
    [Serializable]
    public class CaseEmployee : ICaseEmployee
    {
        private readonly CaseEmployees _Parent;

        internal CaseEmployee(CaseEmployees parent)
        {
            _Parent = parent;
        }

        public virtual int CaseID { get; set; }
        public virtual int UserID { get; set; }
        public virtual string UserName { get; set; }
        public virtual bool MainUser { get; set; }

        public virtual int EmployeeID
        {
            get { return UserID; }
            set { UserID = value; }
        }

        public virtual string Name
        {
            get { return UserName; }
        }

        /// <summary>
        /// The sub total of the case's active lines this employee added.
        /// </summary>
        public virtual decimal OrdersSubTotal
        {
            get
            {
                if (_Parent == null || _Parent.ParentCase == null) return 0;
                return _Parent.ParentCase.Items.Cast<CaseItem>()
                    .Where(it => it.CreatorID == UserID && it.Status != ObjectStatus.Voided && it.Status != ObjectStatus.InActive)
                    .Sum(it => it.Amount);
            }
        }
    }

    /// <summary>
    /// The employees serving a case, kept in CasesUsers (CaseID, UserID, UserName, MainUser).
    /// </summary>
    [Serializable]
    public class CaseEmployees : GList<CaseEmployee>
    {
        internal JobCase ParentCase;

        public CaseEmployees(JobCase parentCase)
        {
            ParentCase = parentCase;
        }

        /// <summary>
        /// The main server; the first employee when none is marked, or null.
        /// </summary>
        public virtual CaseEmployee MainEmployee
        {
            get { return this.FirstOrDefault(e => e.MainUser) ?? this.FirstOrDefault(); }
        }

        /// <summary>
        /// Adds an employee once; an employee already serving the case is returned as it is.
        /// </summary>
        public virtual CaseEmployee Add(int UserID, bool MainUser)
        {
            CaseEmployee emp = this.FirstOrDefault(e => e.UserID == UserID);
            if (emp != null) return emp;
            emp = new CaseEmployee(this)
            {
                CaseID = ParentCase != null ? ParentCase.ID : 0,
                UserID = UserID,
                UserName = EmployeeCollection.GetUserName(UserID),
                MainUser = MainUser
            };
            Add(emp);
            return emp;
        }

        public void Load(int CaseID, DataCon dcon = null)
        {
            Clear();
            DeletedList.Clear();
            if (CaseID == 0) return;
            using (IDataReader reader = DbTools.ExecuteReader("Select UserID , UserName , MainUser from CasesUsers where CaseID=@CaseID",
                new IDataParameter[] { new SqlParameter("CaseID", CaseID) }, DataCon.ConnectionString, dcon))
                while (reader.Read())
                    Add(new CaseEmployee(this)
                    {
                        CaseID = CaseID,
                        UserID = AConv.ToInt(reader["UserID"]),
                        UserName = Convert.ToString(reader["UserName"]),
                        MainUser = AConv.ToBool(reader["MainUser"], false)
                    });
        }

        /// <summary>
        /// Writes the list again as the case's rows, on the caller's connection (a main server
        /// may have changed on any of them).
        /// </summary>
        internal void Save(int CaseID, DataCon dcon)
        {
            DbTools.ExecuteNonQuery("Delete from CasesUsers where CaseID=@CaseID", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter("CaseID", CaseID) }, dcon);
            foreach (CaseEmployee emp in this)
            {
                emp.CaseID = CaseID;
                DbTools.ExecuteNonQuery("Insert Into CasesUsers (CaseID , UserID , UserName , MainUser) Values (@CaseID , @UserID , @UserName , @MainUser)", DataCon.ConnectionString,
                    new IDataParameter[] { new SqlParameter("CaseID", CaseID), new SqlParameter("UserID", emp.UserID),
                        new SqlParameter("UserName", (object)emp.UserName ?? DBNull.Value), new SqlParameter("MainUser", emp.MainUser) }, dcon);
            }
            DeletedList.Clear();
        }
    }
}
