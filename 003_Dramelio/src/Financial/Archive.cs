/*
 * Closes out a business period by writing an Archives row and attaching unarchived cases,
 * transaction entries and employee timesheets to its ArchiveID. The same run also posts a journal
 * entry that moves drawer and credit-card machine balances into their safe and bank accounts.
 * ArchiveToNow is the main path. It checks that unarchived cases exist and none are open or
 * pending, then settles credit cards and archives commissions. Next, on one DataCon, it saves the
 * row, runs stored procedures and updates, calculates salaries, and commits or rolls back all of
 * it together. Split puts a chosen set of cases and timesheets under a new archive instead, and
 * the Cases and Summeries properties load lazily and then cache.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Dramelio.Common;
using Dramelio.Companies;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
using Dramelio.Exceptions;
using Dramelio.Financial.Accounts;
using Dramelio.Financial.Txns;
using Dramelio.Model.Employees;
using Dramelio.Interfaces;
using Dramelio.Model.Employees.Commissions;
using Dramelio.Order;
using Dramelio.Payments;
using Dramelio.Common.SQLS;

namespace Dramelio.Financial
{
    /// <summary>
    /// The DBTable and DBField attributes tie this class to the Archives table keyed by ArchiveID,
    /// and its properties to columns. Load and Save pass through to the FunctionBase base class.
    /// </summary>
    [Serializable]
    [System.Xml.Serialization.XmlRootAttribute("Archives")]
    [DBTable("Archives", new string[] { "ArchiveID" }, "ArchiveID", "FillPricekey")]
    public class Archive : FunctionBase, IArchive
    {
        #region Attributes
        int pCompanyID;
        int pArchiveID;
        int pCreatedByID;
        DateTime pBusinessDate;
        DateTime pCreateDate;
        #endregion 

        #region Attributes Access methods
        [DBField("CompanyID", SqlDbType.Int, false, false)]
        public virtual int CompanyID
        {
            get { return pCompanyID; }
            protected set { this.pCompanyID = value; }
        }

        // Cache behind Summeries. It stays null until the first read.
        List<IArchiveSummery> _Summerys;
        // On first read, builds six ArchiveSummery objects for indexes 0 through 5, each given the
        // ArchiveID current at that moment. If ArchiveID changes later, the cached list still
        // carries the old id.
        public virtual  List<IArchiveSummery> Summeries
        {
            get
            {
                if (_Summerys == null)
                {
                    _Summerys = new List<IArchiveSummery>();
                    for (int i = 0; i <= 5; i++)
                    {
                        _Summerys.Add(new ArchiveSummery(ArchiveID, i));
                    }
                }
                return _Summerys;
            }
        }

        [DBField("ArchiveID", SqlDbType.Int, false, false)]
        public virtual int ArchiveID
        {
            get { return this.pArchiveID; }
            set { this.pArchiveID = value; }
        }

        // Cache behind CreatedBy, filled on first read.
        Employee _CreatedBy;
        public virtual Employee CreatedBy
        {
            get
            {
                if (_CreatedBy == null)
                {
                    // Loaded from CreatedByID only when the cache is empty, so setting CreatedByID
                    // afterwards does not change the Employee already returned.
                    _CreatedBy = new  Employee(this.CreatedByID, true);
                }
                return _CreatedBy;
                               
            }
            protected set
            {
                this._CreatedBy = value;
            }
        }
        
        // The column is named CreateBy, while the property is CreatedByID.
        [DBField("CreateBy", SqlDbType.Int, false, false)]
        [Browsable(false)]
        public virtual int CreatedByID
        {
            get { return this.pCreatedByID; }
            set { this.pCreatedByID = value; }
        }
        [DBField("BusinessDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime BusinessDate
        {
            get { return this.pBusinessDate; }
            set { this.pBusinessDate = value; }
        }
        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate
        {
            get { return this.pCreateDate; }
            set { this.pCreateDate = value; }
        }
        /// <summary>The day's expenses as its report lists them (filled by ReloadExpenseList in the admin panels).</summary>
        [System.Xml.Serialization.XmlIgnore]
        public Dramelio.Templates.ItemObjects ExpensesList { get; set; }
        
        // The business date is checked before base.Save runs, so a caller must set BusinessDate
        // itself. The result is true only when base.Save returns 1.
        public virtual bool Save(DataCon dcon)
        {
            if (this.BusinessDate == DateTime.MinValue) throw new Exception("You have to set the business date of the archive");
            return 1 ==  base.Save(dcon);
        }
       
        #endregion 

        #region relation Access
        
        // Cache behind Cases. An empty collection is still non-null, so an archive with no cases
        // is queried only once.
        private JobCaseCollection _Cases;
        /// <summary>
        /// Case
        /// </summary>
        /// <returns></returns>
        public virtual JobCaseCollection Cases
        {
            get 
            {
                if (this._Cases != null)
                    return this._Cases;
                else
                {
                    this._Cases = new JobCaseCollection();
                    // Selects the IDs of cases carrying this ArchiveID, narrowed by the GetOIDRule
                    // clause. Each JobCase is then loaded separately, one per row.
                    IDataReader dr = DbTools.ExecuteReader("Select ID from Cases where ArchiveId = " + this.ArchiveID + Sqls.GetOIDRule("Cases.ID"), null, DataCon.ConnectionString);
                    try
                    {
                        while (dr.Read())
                        {
                            JobCase jc = JobCaseDataSource.Load(dr.GetInt32(0));
                            this._Cases.Add(jc);
                        }
                    }
                    finally
                    {
                        // The reader is disposed even when a case fails to load. That failure
                        // leaves _Cases holding the cases added so far.
                        if (dr != null)
                            dr.Dispose();
                    }
                    return this._Cases;
                }
            }
            protected set
            {
                this._Cases = value;
            }
        }
        #endregion 

        #region Cases Count
        int _CasesCount;
        /// <summary>
        /// Cases Count
        /// </summary>
        public virtual int CasesCount
        {
            // Runs a query on every read; nothing is cached in _CasesCount.
            get
            {
                string sql=null;
                // ArchiveID 0 means the row is not saved yet, so the count covers every case not
                // yet archived. Otherwise it counts the cases already in this archive.
                if (this.ArchiveID==0)
                    sql="Select Count(ID) from Cases where ArchiveID is NULL   " + Sqls.GetOIDRule("Cases.ID");
                else
                    sql="Select Count(ID) from Cases where ArchiveID=" + this.ArchiveID + Sqls.GetOIDRule("Cases.ID"); 
                IDataReader dr = DbTools.ExecuteReader(sql, null,Services.ConnectionString);
                try
                {
                    while (dr.Read())
                    {
                        // Returns the first row's count. The fallback of 0 is reached only when
                        // the query yields no row.
                        return dr.GetInt32(0);
                    }
                }
                finally
                {
                    if (dr != null)
                        dr.Dispose();
                }
                return 0;
            }
        }
        #endregion 

        #region Function methods

        // True when no unarchived case has status Open or Pending. ArchiveToNow refuses to run
        // otherwise.
        public virtual bool CanArchive()
        {
            int pOpenCases = 0;
            object o = DbTools.ExecuteScaller(@"Select Count(ID) from Cases where ArchiveID Is Null "+ Sqls.GetOIDRule("Cases.ID") + "  and Status in( "
                +(int)OrderStatus.Open+" , "
                +(int)OrderStatus.Pending+")", null,DataCon.ConnectionString);
            // A null or DBNull scalar leaves the count at 0, which makes the method return true.
            if ((o != null & o is DBNull == false )) pOpenCases = o.ToInt();
            return pOpenCases <= 0 ;
        }

       


        /// <summary>
        /// Archive to now with only this journal entry.
        /// </summary>
        /// <param name="adjTxns">The adj TXNS.</param>
        public virtual void ArchiveToNow(JournalEntry adjTxns)
        {
            // Uses the preset BusinessDate when one was set, otherwise the current time.
            // ArchiveData relies on this by setting the date before calling.
            ArchiveToNow(this.BusinessDate != DateTime.MinValue ? this.BusinessDate : DateTime.Now,adjTxns);
        }

        // Fills defaults only for fields still at zero or DateTime.MinValue: current user, current
        // company, and the current time for both dates. Values already set are kept.
        void Archive_ValidateObject()
        {
            this.CreatedByID = this.CreatedByID !=0?  this.CreatedByID : Services.CurrentUser.ID;
            this.CompanyID = this.CompanyID != 0 ? this.CompanyID : Services.CurrentCompanyID;
            this.CreateDate = this.CreateDate !=DateTime.MinValue ? this.CreateDate : DateTime.Now;
            this.BusinessDate = this.BusinessDate!= DateTime.MinValue? this.BusinessDate : DateTime.Now; 
        }
        #endregion 

        #region Functions
        public Archive() :this(0)
        {
           
        }

        // An id of 0 or less gives a blank archive. The validate handler is attached after any
        // load, for both constructors.
        public Archive(int archiveID)
        {
            if (archiveID>0)
                this.Load(archiveID);
            this.ValidateObject += new ValidateEventHandler(Archive_ValidateObject);
        }

        public virtual bool Load(int ArchiveID)
        {
            // Hands the base class a where-clause fragment, for example "ARchiveID=7" for id 7.
            return base.Load("ARchiveID=" + ArchiveID);
             
        }

        public virtual bool Save()
        {
            // Passes a null DataCon; what the base save does with null is decided there.
            return this.Save(null);
        }

        // Reads by column position, so the reader must return ArchiveID, CreateDate, CreatedByID,
        // BusinessDate and CompanyID in that order. A DBNull date leaves the current property
        // value unchanged.
        public virtual void Fill(IDataReader reader, bool closeCon)
        {
            this.ArchiveID = reader.GetInt32(0);
            if (!reader.IsDBNull(1)) this.CreateDate = reader.GetDateTime(1);
            this.CreatedByID = reader.GetInt32(2);
            if (!reader.IsDBNull(3)) this.BusinessDate = reader.GetDateTime(3);
            this.CompanyID = reader.GetInt32(4);
        }
        #endregion

        // Returns the earliest OpenDate among unarchived cases, or the current time when there are
        // none.
        public static DateTime GetFirstBusinessDate()
        {
            object o = DbTools.ExecuteScaller(@"Select Top 1 OpenDate from Cases Where ArchiveID is null   " + Sqls.GetOIDRule("Cases.ID") + " Order By OpenDate ",null,DataCon.ConnectionString );
            return (o != null && o is DBNull ==false) ? o.ToDateTime() : DateTime.Now;
               
        }
        #region Archive
        #region Archive Accounts balances

        // Builds one JournalEntry holding every transfer and saves it on dcn, so it commits or
        // rolls back with the rest of ArchiveToNow. Only drawers with a safe account, and machines
        // with a bank account, whose Balance is above zero are touched. Each foreach casts every
        // item, so a list item of another type throws InvalidCastException.
        void ArchiveMainAccounts(DataCon dcn, IList<ISystemAccount> drawers,IList<ISystemAccount> ccMachines, Dramelio.Financial.Txns.JournalEntry adjTxns)
        {
            // Clears the CompanyID parameter and stored-procedure mode left on dcn by the
            // dbo.ArchiveCases call before the entry is saved.
            dcn.Parameters.Clear();
            dcn.CommandType = System.Data.CommandType.Text;
            Dramelio.Financial.Txns.JournalEntry open = new Dramelio.Financial.Txns.JournalEntry(0, System.DateTime.Now, 0, "");
            
            foreach (IDrawerAccount d in drawers)
            {
                if (d.SafeAccountID >0)
                {
                    // The balance is read before adjustments, so a drawer whose stored balance is
                    // zero or negative is skipped even if adjustments would raise it.
                    decimal balance = d.Account.Balance;
                    if (balance > 0)
                    {
                        if (adjTxns != null)
                        {
                            foreach (Txn t in adjTxns.TxnList)
                            {
                                if (t.AccountID == d.Account.AccountID)
                                {
                                    // For a drawer, an adjustment credit lowers and a debit raises
                                    // the amount moved. Example: balance 100 with an adjustment
                                    // debit of 20 gives 120. That posts debit drawer 20 and credit
                                    // adjustment cash 20, then credit drawer 120 and debit safe
                                    // 120.
                                    balance = balance - t.Credit;
                                    balance = balance + t.Debit;
                                    if (t.Debit > 0)
                                    {
                                        open.AddDebitTxn(d.Account.AccountID, t.Debit, GADocumentType.Adjustments);
                                        open.AddCreditTxn(Accountant.accAdjustmentCash.AccountID, t.Debit, GADocumentType.Adjustments);
                                    }

                                    else if (t.Credit > 0)
                                    {
                                        open.AddCreditTxn(d.Account.AccountID, t.Credit, GADocumentType.Adjustments);
                                        open.AddDebitTxn(Accountant.accAdjustmentCash.AccountID, t.Credit, GADocumentType.Adjustments);
                                        
                                    }
                                }

                            }
                        }
                        // Empties the drawer into its safe for the adjusted amount.
                        open.AddCreditTxn(d.Account.AccountID, balance, GADocumentType.Archiving);
                        open.AddDebitTxn(d.SafeAccountID, balance, GADocumentType.Archiving);
                    }
                }
            }
            foreach (ICCMachineAccount d in ccMachines)
            {
                if (d.BankAccountID > 0)
                {
                    decimal balance = d.Account.Balance;
                    if (balance > 0)
                    {
                        if (adjTxns != null)
                        {
                            foreach (Txn t in adjTxns.TxnList)
                            {
                                if (t.AccountID == d.Account.AccountID)
                                {
                                    // For a machine, the signs are the reverse of the drawer case:
                                    // a credit raises and a debit lowers. Example: balance 200
                                    // with an adjustment debit of 30 gives 170. That posts credit
                                    // machine 30 and debit adjustment CC 30, then credit machine
                                    // 170 and debit bank 170.
                                    balance = balance + t.Credit;
                                    balance = balance - t.Debit;
                                    // This pair is added for every matching adjustment txn, even
                                    // when its Debit is zero. The credit pair below is added only
                                    // when Credit is positive.
                                    open.AddCreditTxn(d.Account.AccountID, t.Debit, GADocumentType.Archiving);
                                    open.AddDebitTxn(Accountant.accAdjustmentCC.AccountID, t.Debit, GADocumentType.Archiving);
                                    if (t.Credit > 0)
                                    {
                                        open.AddDebitTxn(d.Account.AccountID, t.Credit, GADocumentType.Archiving);
                                        open.AddCreditTxn(Accountant.accAdjustmentCC.AccountID, t.Credit, GADocumentType.Archiving);
                                    }
                                }

                            }
                        }
                        open.AddCreditTxn(d.Account.AccountID, balance, GADocumentType.Archiving);
                        open.AddDebitTxn(d.BankAccountID, balance, GADocumentType.Archiving);
                    }
                }
            }
            open.Save(dcn);
       }

           #endregion 

        #region New ArchiveToNow

         // Runs in this order: validation, card settlement, commission archiving, then one long
         // transaction on dcn. That transaction saves the row, archives tickets, posts balances,
         // updates balances, marks transactions and cases, handles salaries and timesheets, then
         // clears CurrentCases.
         public virtual void ArchiveToNow(System.DateTime BusinessDate, Dramelio.Financial.Txns.JournalEntry adjTxns)
        {
            
            string strcon = Dramelio.Common.Services.ConnectionString;
            // The connection string is rebuilt part by part so that any part mentioning "timeout"
            // becomes Timeout=2000000, and that part is added at the end when no such part exists.
            // For example, "Data Source=x;Connect Timeout=30" becomes "Data
            // Source=x;Timeout=2000000;". (Mono's SqlClient never logs in when the timeout in
            // milliseconds passes Int32.MaxValue, as 5000000 seconds did.)
            string[] sa = strcon.Split(new[] { System.Convert.ToChar(";") }, System.StringSplitOptions.RemoveEmptyEntries);
            string strconn = "";
            bool timeout = false;
            for (int i = 0; i <= sa.Length - 1; i++)
            {
                string s = sa[i];
                if (s.ToLower().IndexOf("timeout") != -1)
                {
                    timeout = true;
                    s = "Timeout=2000000";
                }

                strconn = strconn + s + ";";
            }

            if (!timeout) strconn = strconn + "Timeout=2000000;";
            
            RaiseStartOperation(-1, "Validating ....");
            DataCon dcn = null;
            // CasesCount is read with ArchiveID still as set by the caller. A new archive (id 0)
            // with no unarchived cases gets the first message. An existing archive with no cases
            // of its own gets the second.
            if (CasesCount == 0 & ArchiveID == 0) throw new System.Exception("There is no  data to archive");
            if (CasesCount == 0) throw new System.Exception("Data Already Archived");
            if (!CanArchive()) throw new System.Exception("There is opened tables,archive failed");
            // These three fields overwrite any earlier values, including the CreatedByID that the
            // validate handler would otherwise keep.
            this.CreateDate=System.DateTime.Now;
            this.BusinessDate = BusinessDate;
            this.CreatedByID=Services.CurrentUser.ID ;
            try
            {
                
                RaiseStepOperation(-1, "Settleing Credit Card Transactions ....");
                // Card settlement and commission archiving run before dcn exists, each on its own
                // connection. A later failure and rollback of dcn does not undo them.
                Dramelio.CreditCards.CreditCardCollection.SettleOpenedCases();
                RaiseStartOperation(-1, "Archiving Employees Commissions....");
                // This overload commits and closes this.DBContext in its finally. The archive row
                // itself is saved separately on dcn below.
                ArchiveEmployeeComissions();
                RaiseStepOperation(1, "Archiving Accounts");
                PaymentOptionCollection pay = new PaymentOptionCollection();
                pay.Load();
                IList<ISystemAccount> drawers = Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.DrawerAccount);
                IList<ISystemAccount> safes = Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.SafeBoxAccount);
                IList<ISystemAccount> ccMachines = Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.CCMachineAccount);
                ISystemAccount undepositedCash = Accountant.GetDefaultSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.UndepositedFundsCash);
                ISystemAccount undepositedCC = Accountant.GetDefaultSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.UndepositedFundsCreditCard);

                foreach (IDrawerAccount d in drawers)
                {
                    System.Console.Write(d.Account.Balance);
                }

                foreach (ICCMachineAccount d in ccMachines)
                {
                    System.Console.Write(d.Account.Balance);
                }

                // Uses the rebuilt connection string with its long Timeout, plus a 50000-second
                // command timeout, for the long statements that follow.
                dcn = new Dramelio.Data.DataCon(strconn);
                dcn.Command.CommandTimeout = 50000;
                // The row is saved first because every later statement embeds this.ArchiveID.
                Save(dcn);
                dcn.CommandType = System.Data.CommandType.StoredProcedure;
                dcn.Parameters.Clear();
                RaiseStepOperation(-1, "Archiving Tickets ....");
                // Tickets 
                dcn.Parameters.AddWithValue("CompanyID", Services.CurrentCompanyID);
                // Takes CompanyID as its only parameter. The journal entry is posted after it, on
                // the same dcn.
                dcn.CommandText = "dbo.ArchiveCases";
                dcn.ExecuteNonQuery();
                dcn.SuspendedAllQueryButMe = true;
                // Agian Because it may need another open De .
                dcn.CommandType = System.Data.CommandType.StoredProcedure;
                //  Archiving System Accounts.
                ArchiveMainAccounts(dcn, drawers, ccMachines, adjTxns);
                //  Refresh For balances .
                dcn.Parameters.Clear();
                dcn.CommandType = System.Data.CommandType.StoredProcedure;
                RaiseStepOperation(-1, "Updating Accounts Balances ....");
                dcn.Parameters.AddWithValue("CompanyID", Services.CurrentCompanyID);
                dcn.CommandText = "dbo.Arc_Update_Acc_Balances";
                dcn.ExecuteNonQuery();
                dcn.SuspendedAllQueryButMe = true;

                // Another archivation, agian so all transactions can start now.
                dcn.CommandType = System.Data.CommandType.Text;
                RaiseStepOperation(-1, "Archiving Transactions ....");
                // Marks unarchived entries whose EntryID belongs to txns matching
                // Sqls.OnlyCompanyConstraint.
                dcn.CommandText = "Update TxnEntries Set ArchiveID=" + this.ArchiveID + " where ARchiveID is NUll " +
                    " and  EntryID IN(SELECT EntryID FROM txns WHERE   " + Sqls.OnlyCompanyConstraint + " )";
                dcn.ExecuteNonQuery();
                dcn.SuspendedAllQueryButMe = true;
                // Tickets
                dcn.CommandText = "Update Cases Set ArchiveID=" + this.ArchiveID + " where ARchiveID is NUll   " + Dramelio.Common.SQLS.Sqls.GetOIDRule("Cases.ID");
                dcn.ExecuteNonQuery();
                dcn.SuspendedAllQueryButMe = true;
                //  Employee 
                dcn.CommandText = "Select EmployeeID from EmployeesTimeSheet " + Sqls.GetObjJoin("EmployeeID", CompanyObjectType.Account) + "  Where ArchiveID Is Null ";
                System.Data.DataTable t = new System.Data.DataTable();
                // Lists employees with unarchived timesheets. This read goes through
                // Services.ConnectionString, not through dcn.
                DbTools.Fill(ref t, "Select Distinct  EmployeeID from EmployeesTimeSheet " + Sqls.GetObjJoin("EmployeeID", CompanyObjectType.Account) + " Where ArchiveID Is Null ", Services.ConnectionString);
                System.Collections.ArrayList a = new System.Collections.ArrayList();
                RaiseStepOperation(-1, "Archiving Employees Salaries ....");
                foreach (System.Data.DataRow r in t.Rows)
                {
                    // Each employee is clocked out and has salary calculated on dcn against this
                    // ArchiveID, before the timesheets are marked below.
                    Employee e = new Employee(AConv.ToInt(r["EmployeeID"]), true);
                    e.DBContext = dcn;
                    e.ClockOut();
                    e.CalculateCurrentSalary(dcn,this.ArchiveID);
                }

                if (!dcn.Parameters.Contains("now")) dcn.Parameters.AddWithValue("now", System.DateTime.Now);
                for (int i = 0; i <= a.Count - 1; i++)
                {
                    dcn.CommandText = (string)a[i];
                    dcn.ExecuteNonQuery();
                    dcn.SuspendedAllQueryButMe = true;
                }

                RaiseStepOperation(-1, "Removing Temporery Data....");
                // Attaches unarchived timesheets of employees linked to the current company
                // through CompaniesAccounts, using the @CompanyID parameter.
                string s = "UPDATE  dbo.EmployeesTimeSheet SET     ArchiveID = " + this.ArchiveID + " FROM    EmployeesTimeSheet Emt         INNER JOIN dbo.Employees Emps ON Emps.Id = Emt.EmployeeID And Emt.ArchiveID IS NULL      INNER JOIN CompaniesAccounts CAC ON CAC.CompanyAccountID = Emps.ID                                        AND CAC.CompanyID = @CompanyID ";

                dcn.CommandText = s;
                // CompanyID normally remains on dcn from the balance update step. It is added here
                // only when missing.
                if (!dcn.Parameters.Contains("CompanyID")) dcn.Parameters.AddWithValue("CompanyID", Services.CurrentCompanyID);
                dcn.ExecuteNonQuery();
                // Removes CurrentCases rows matching GetIDRule, after their cases were moved into
                // this archive.
                dcn.CommandText = "Delete from CurrentCases Where " + Dramelio.Common.SQLS.Sqls.GetIDRule("ID");
                dcn.ExecuteNonQuery();
                dcn.SuspendedAllQueryButMe=true;
                // Commit happens only after every step succeeds. Any exception reaches the catch,
                // which rolls back the whole dcn transaction.
                dcn.Commit();
                dcn.Close();
            }
            catch (System.Exception)
            {
                // dcn is still null when the failure came before it was opened, for example during
                // validation, settlement or commission archiving.
                if (dcn != null) { dcn.RollBack(); dcn.Close(); dcn.Dispose(); }
                throw; 
            }
            finally
            {
                // The end event fires on success and on failure alike.
                RaiseEndOperation();
            }

        }

        
        #endregion 

        #region Archive Enpolyees Comissions
        // Applies global commissions and the per-list rules to one case without a connection.
        // Nothing is saved, and the ALLComissionApplied flag is not checked.
        void PreviewCaseComission(JobCase comCase, int ArchiveID)
        {
            bool ALLComissionApplied = false;
            List<EmployeeComission> listToDelete = new List<EmployeeComission>();
            GlobalComissionCollection gbComs = new GlobalComissionCollection();
            gbComs.Apply(ref ALLComissionApplied, comCase, ArchiveID);
            listToDelete.Apply(ref ALLComissionApplied, comCase, ArchiveID);
            
        }

        // nonClosed is true when a DBContext already existed. In that case the owner of that
        // connection decides on commit and close. Otherwise this method creates the connection,
        // then commits, rolls back and closes it itself.
        void ArchiveCaseComission(JobCase comCase, int ArchiveID)
        {
            bool nonClosed = true;
            if (this.DBContext == null)
            {
                this.DBContext = new DataCon(Services.ConnectionString);
                nonClosed = false;
            }
            DataCon dcn = this.DBContext;
            
            APIBridge.SetDBHandler(comCase,dcn);
            try
            {
                ArchiveCaseComission(comCase, ArchiveID, dcn);
                if (!nonClosed)
                    dcn.Commit();
                    
            }
            catch (System.Exception)
            {

                if (!nonClosed)
                    dcn.RollBack();
                
            }
            
            finally
            {
                if (!nonClosed)
                    dcn.Close();
                
            }
        }

        // Global commissions are applied on con first, then the per-list rules. The case's
        // Commissions and Expenses are saved only when ALLComissionApplied came back true, while
        // Expenses.Archive runs for every case.
        void ArchiveCaseComission(JobCase comCase, int ArchiveID, DataCon con)
        {
            bool ALLComissionApplied = false;
            List<EmployeeComission> listToDelete = new List<EmployeeComission>();
            GlobalComissionCollection gbComs = new GlobalComissionCollection();
            gbComs.Apply(ref ALLComissionApplied, comCase, ArchiveID, con);
            /*  For multi commissions and limitation */
            listToDelete.Apply(ref ALLComissionApplied, comCase, ArchiveID);

            if (ALLComissionApplied)
            {
                comCase.Commissions.Save(con);
                comCase.Expenses.Save(con);
            }

            comCase.Expenses.Archive(con);
        }
        #endregion 

        #region Archive Employees Comission
        #region old archive methodes
        // archID 0 selects the current cases from CurrentCases instead of an existing archive.
        public virtual void ArchiveEmployeeComissions()
        {
            ArchiveEmployeeComissions(0);
        }
        public virtual PreviewCommissionReturn PreviewEmployeeComissions()
        {
            PreviewCommissionReturn ret = PreviewEmployeeComissions(0);
            return ret;
        }

        // archID 0 previews CurrentCases; any other value previews cases already in that archive.
        // Each case is loaded, run through PreviewCaseComission, and added to the result, with
        // nothing written.
        public virtual Dramelio.Model.Employees.Commissions.PreviewCommissionReturn PreviewEmployeeComissions(int archID)
        {

            System.Data.DataTable t = new System.Data.DataTable();
            string query = null;
            if (archID == 0)
            { query = "Select ID from CurrentCases where " + Dramelio.Common.SQLS.Sqls.GetIDRule("ID"); }
            else
            { query = "Select ID from Cases Cas where ArchiveID =" + archID + Dramelio.Common.SQLS.Sqls.GetOIDRule("ID"); }
            Dramelio.Data.Tools.DbTools.Fill(ref t, query, Dramelio.Data.DataCon.ConnectionString);
            PreviewCommissionReturn ret = new PreviewCommissionReturn();
            foreach (JobCase jc in t.Rows.Cast<System.Data.DataRow>().Select(r => Dramelio.Order.JobCaseDataSource.Load(r["ID"].ToInt())))
            {
                PreviewCaseComission(jc, archID);
                ret.Add(jc);
            }
            return ret;
        }

        // Creates a DBContext only when none is set. Commit runs only if no exception occurred,
        // while Close runs in every case.
        public void ArchiveEmployeeComissions(int archID)
        {
            if (this.DBContext == null) this.DBContext = new Dramelio.Data.DataCon(Dramelio.Common.Services.ConnectionString);
            try
            {
                ArchiveEmployeeComissions(archID, this.DBContext);
                this.DBContext.Commit();
            }
            finally
            {
                this.DBContext.Close();
            }

        }

        // UseArchiveTables is captured first and restored in finally. Whatever the per-case
        // loading and archiving does to it, the global value is back to its prior state
        // afterwards, even on failure.
        public void ArchiveEmployeeComissions(int archID, DataCon con)
        {
            bool savedUseArchiveTables = false;
            savedUseArchiveTables = Dramelio.Common.GAApplicationSettings.UseArchiveTables;
            try
            {
                DataTable t = new DataTable();
                string query = null;
                if (archID == 0)
                { query = "Select ID from CurrentCases where " + Dramelio.Common.SQLS.Sqls.GetIDRule("ID"); }
                else
                { query = "Select ID from Cases Cas where ArchiveID =" + archID + Dramelio.Common.SQLS.Sqls.GetOIDRule("ID"); }
                // Reads through con, so in Split the cases just moved into the new archive are
                // visible before commit.
                con.Fill(ref t, query);

                // Starts progress with the case count as the total number of steps.
                this.RaiseStartOperation(t.Rows.Count, "Archiveing Employees Comission");

                foreach (DataRow dr in (t.Rows))
                {
                    // Each case is loaded on con and archived on con. A failure stops the loop and
                    // propagates to the caller's transaction handling.
                    Order.JobCase jCase = JobCaseDataSource.Load(dr["ID"].ToInt(), con);
                    ArchiveCaseComission(jCase, archID, con);
                    string s = Microsoft.VisualBasic.Strings.Format((t.Rows.IndexOf(dr) / t.Rows.Count) * 100, "##.##");
                }
            }
            finally
            {
                Dramelio.Common.GAApplicationSettings.UseArchiveTables = savedUseArchiveTables;
            }
        }
        #endregion 
        #endregion

        // A new archive with the given date is handed to ArchiveToNow. That call keeps this date
        // because it is not DateTime.MinValue.
        public static void ArchiveData(DateTime BusinessDate,JournalEntry adjTxns)
        {
            Archive ar = new Archive();
            ar.BusinessDate = BusinessDate;
            ar.ArchiveToNow(adjTxns);
        }

        #endregion

        // Filters by the CaseID column, not ID. Returns true on the first row of an archived
        // match, false when none exists.
        public static bool ISCaseArchived(int CaseID)
        {
            IDataReader dr = Dramelio.Data.Tools.DbTools.ExecuteReader("Select ID from Cases where CaseID =" + CaseID + " And ArchiveID IS NOT NULL", null, Dramelio.Data.DataCon.ConnectionString);
            try
            {
                while (dr.Read())
                {
                    return true;
                }
            }
            finally
            {
                if (dr != null) dr.Dispose();
            }
            return false;
        }

        // Moves the given cases, their transaction entries and the given timesheets into a newly
        // saved archive. Commissions for those cases are then archived on the same dcn, so all of
        // it commits or rolls back together.
        public static void Split(int[] Cases, int[] EmpTimeSheetID, System.DateTime SplitDate)
        {
            Dramelio.Data.DataCon dcn = new Dramelio.Data.DataCon(Dramelio.Common.Services.ConnectionString);
            try
            {
                Archive ar = new Archive();
                // These checks run inside try, so a bad date or an empty Cases array still goes
                // through RollBack and Close. A null array throws NullReferenceException on
                // Length, which takes the same path.
                if (SplitDate == System.DateTime.MinValue) throw new Dramelio.Exceptions.TORVARAExecption("Specifiy a valid date for the splited date");
                if (Cases.Length == 0) throw new Dramelio.Exceptions.TORVARAExecption("There is no cases to split");
                ar.BusinessDate = SplitDate;
                // Saved first so that ar.ArchiveID exists for the updates below.
                ar.Save(dcn);
                string s = "";
                string se = "";
                for (int i = 0; i <= Cases.Length - 1; i++)
                {
                    s = s + Cases[i] + ",";
                }

                // Drops the trailing comma: cases 4 and 9 build "4,9," and end as "4,9".
                if (s.Length > 1) s = s.Substring(0, s.Length - 1);
                for (int i = 0; i <= EmpTimeSheetID.Length - 1; i++)
                {
                    se = se + EmpTimeSheetID[i] + ",";
                }
                dcn.CommandText = "Update Cases Set ArchiveID=" + ar.ArchiveID + " where ID in ( " + s + ")";
                dcn.ExecuteNonQuery();
                // Transaction entries are chosen through the CaseID of their Txns rows, so entries
                // tied to other cases stay unarchived.
                dcn.CommandText = "UPDATE dbo.TxnEntries SET ArchiveID =" + ar.ArchiveID + "  WHERE EntryID IN(SELECT EntryID FROM Txns WHERE CaseiD in (" + s + "))";
                dcn.ExecuteNonQuery();
                // An empty EmpTimeSheetID array leaves se empty, which skips the timesheet update.
                if (se.Length > 1)
                {
                    se = se.Substring(0, se.Length - 1);
                    dcn.CommandText = "Update EmployeesTimeSheet Set ArchiveID=" + ar.ArchiveID + " where EmployeeTimeSheetID in ( " + se + ")";
                    dcn.ExecuteNonQuery();
                }

                ar.DBContext = dcn;

                // Passing the new ArchiveID makes the commission query select exactly the cases
                // just moved.
                ar.ArchiveEmployeeComissions(ar.ArchiveID, dcn);
                dcn.Commit();
            }
            catch (System.Exception)
            {
                dcn.RollBack();
                throw;
            }
            finally
            {
                dcn.Close();
            }
        }
        public override string ToString()
        {
            // Gives the id, a space, then the business date as abbreviated weekday,
            // month/day/two-digit year and 24-hour time. The weekday name follows the current
            // culture.
            return this.ArchiveID + " " + this.BusinessDate.ToString("ddd MM/dd/yy HH:mm");
        }
    }
}
