/*
 * Holds a commission rule, stored in EmployeeComissions, that splits either a case expense of one
 * type or a case payment made with one payment option across a set of employees linked through
 * GlobalComissionEmployees. Load runs the commission query and hands each row to Fill, which maps
 * columns by position into the properties. Save requires that one source is set, persists the row
 * through the base class, writes any missing employee link rows, then resets the payment-option
 * and case-expense caches. The lazily loaded Employees list is shared by AddEmployee,
 * RemoveEmployee and Save. GetComission turns a source amount into a percentage of it or a fixed
 * Factor.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using Dramelio.Companies;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Order.Expenses;
using Dramelio.Payments;

namespace Dramelio.Model.Employees.Commissions
{
    [Serializable]
    [DBTable("EmployeeComissions", new string[] { "EmployeeComissionID" }, "EmployeeComissionID", "FillPricekey")]
    [XmlRoot("EmployeeComissions")]
    public class GlobalComission : CompanyBusinessObject, IEmployeeComission
    {
        public GlobalComission()
        {
            // Both constructors tag the object as an employee commission; the loading one does so
            // before Load runs.
            MyType = CompanyObjectType.EmployeeCommission;
        }

        public GlobalComission(int ComID)
        {
            MyType = CompanyObjectType.EmployeeCommission;
            // Load returns true whether or not a row matched, so an unknown ID leaves the
            // properties at their defaults.
            Load(ComID);
        }

        #region Employees
        // Set once by the first Description read and not cleared when ExpenseTypeID or
        // PaymentOptionID change afterwards.
        private string _ExpenseName;

        // Null means the link rows have not been read yet; Save writes links only when this has
        // been loaded.
        private EmployeeCollection _employees;

        public virtual EmployeeCollection Employees
        {
            get
            {

                // The list is read once, using GlobalComissionID as it is at that moment, and then
                // cached; changing the ID later does not reload it.
                if (_employees == null)
                {
                    _employees = new EmployeeCollection();

                    IDataReader reader = DbTools.ExecuteReader("Select EmployeeID from GlobalComissionEmployees  Where EmployeeComissionID=" + this.GlobalComissionID, null, DataCon.ConnectionString);
                    try
                    {
                        Employee emp;
                        while (reader.Read())
                        {
                            emp = new Employee(reader.GetInt32(0), true);
                            _employees.Add(emp, false);
                        }
                    }
                    finally
                    {
                        if (reader != null)
                        {
                            // Disposal sits in finally so the reader is closed even if Read or an
                            // Employee constructor throws.
                            reader.Dispose();
                        }
                    }

                }
                return _employees;
            }
        }

        // Always reads as 0 and discards assigned values; the employees tied to this rule are kept
        // in Employees instead.
        [DBField("EmployeeID", SqlDbType.Int, true), Browsable(false)]
        public int EmployeeID
        {
            get
            {
                return 0;
            }
            set
            {
            }
        }
        #endregion

        #region Variables
        private int globalCommissionID;

        [DBField("EmployeeComissionID", SqlDbType.Int, false  ),Browsable(false)]
        public virtual int GlobalComissionID
        {
            get { return globalCommissionID; }
            set
            {
                globalCommissionID = value;
            }
        }

        private DateTime fromTime;

        [DBField("FromTime", SqlDbType.DateTime, true)]
        public virtual DateTime FromTime
        {
            get { return fromTime; }
            set
            {
                fromTime = value;
            }
        }

        private DateTime toTime;

        [DBField("ToTime", SqlDbType.DateTime, true)]
        public virtual DateTime ToTime
        {
            get { return toTime; }
            set
            {
                toTime = value;
            }
        }

        // Example: Factor 12.5 with Percentage yields "Split 12.50% From <name> Across all the
        // comission employees"; with Fixed the factor is shown in the current culture's currency
        // format. The setter discards its value.
        public virtual string Description
        {
            get
            {


                if (_ExpenseName == null)
                {
                    // A positive ExpenseTypeID names the rule after the expense type's title;
                    // otherwise the payment option's name is used, and Convert.ToString turns a
                    // null or DBNull result into an empty string.
                    if (ExpenseTypeID > 0)
                    {
                        _ExpenseName = (string)DbTools.ExecuteScaller("Select Title from CasesExpenseTypes where CaseExpenseTypeID=" + ExpenseTypeID, null, DataCon.ConnectionString);
                    }
                    else
                    {
                        _ExpenseName = Convert.ToString(DbTools.ExecuteScaller("select Name from paymentoptions Where PaymentOptionID=" + PaymentOptionID, null, DataCon.ConnectionString));
                    }
                }

                string desc=""; 

                desc = "Split ";
                if (this.FactorType == ComissionFactorType.Percentage)
                {
                    // The "00.00" format pads to two integer digits, so 5 becomes "05.00".
                    desc += this.Factor.ToString("00.00") + "% ";
                }
                else
                {
                    
                    desc += this.Factor.ToString("C") + " Fixed ";
                
                }

                desc +=" From " + _ExpenseName;
                desc += " Across all the comission employees"; 
                

                return desc;
            }
            set
            {
            }
        }
        // Explicit interface members map ComissionID, FromDate and ToDate onto GlobalComissionID,
        // FromTime and ToTime.
        int IEmployeeComission.ComissionID
        {
            get
            {
                return GlobalComissionID;
            }
            set
            {
                GlobalComissionID = value;
            }
        }


        private int expenseTypeID;

        [DBField("ExpenseTypeID", SqlDbType.Int, true)]
        public virtual int ExpenseTypeID
        {
            get { return expenseTypeID; }
            set
            {
                expenseTypeID = value;
            }
        }

        private int paymentOptionID;

        [DBField("PaymentOptionID", SqlDbType.Int, true)]
        public virtual int PaymentOptionID
        {
            get { return paymentOptionID; }
            set
            {
                paymentOptionID = value;
            }
        }

        private ComissionType type;

        [DBField("Type", SqlDbType.Int, false)]
        public virtual ComissionType Type
        {
            get { return type; }
            set
            {
                type = value;
            }
        }

        private ObjectStatus status;

        [DBField("Status", SqlDbType.Int, false)]
        public virtual ObjectStatus Status
        {
            get { return status; }
            set
            {
                status = value;
            }
        }

        private decimal factor;

        [DBField("Factor", SqlDbType.Decimal, false)]
        public virtual decimal Factor
        {
            get { return factor; }
            set
            {
                factor = value;
            }
        }

        private ComissionFactorType factorType;

        [DBField("FactorType", SqlDbType.Int, false)]
        public virtual ComissionFactorType FactorType
        {
            get { return factorType; }
            set
            {
                factorType = value;
            }
        }

        private int itemID;

        [DBField("ItemID", SqlDbType.Int, true),Browsable(false)]
        public virtual int ItemID
        {
            get { return itemID; }
            set
            {
                itemID = value;
            }
        }

        DateTime IEmployeeComission.FromDate
        {
            get
            {
                return FromTime;
            }
            set
            {
                FromTime = value;
            }
        }

        DateTime IEmployeeComission.ToDate
        {
            get
            {
                return ToTime;
            }
            set
            {
                ToTime = value;
            }
        }

        private int timeDateRange;

        [DBField("TimeDateRange", SqlDbType.Int, true)]
        public virtual int TimeDateRange
        {
            get { return timeDateRange; }
            set
            {
                timeDateRange = value;
            }
        }

        #endregion

        #region Functions
        // The base amount is the expense's Value when an expense type is set; otherwise it is the
        // first applied payment on the parent case with a matching PaymentOptionID, or 0 if none
        // matches. Percentage: Factor 10 on a base of 250 gives 25. Fixed returns Factor even when
        // the base is 0, and any other FactorType returns the base unchanged.
        public virtual decimal GetComission(CaseExpense Ce, decimal EmployeeOrdersSubTotal)
        {
            decimal paidAmount = 0;
            if (ExpenseTypeID > 0)
            {
                paidAmount = Ce.Value;
            }
            else
            {
                foreach (CasePayment p in Ce.ParentCase.AppliedPayments)
                {
                    if (p.PaymentOptionID == PaymentOptionID)
                    {
                        paidAmount = p.Amount;
                        break;
                    }
                }
            }
            switch (FactorType)
            {
                case ComissionFactorType.Percentage:
                    paidAmount = (this.Factor * paidAmount) / 100;
                    break;
                case ComissionFactorType.Fixed:
                    paidAmount = Factor;
                    break;
            }
            return paidAmount;
        }

        // Uses the payment's Amount directly, without checking its PaymentOptionID against this
        // rule; the factor is applied as in the expense overload.
        public virtual decimal GetComission(CasePayment Ce, decimal EmployeeOrdersSubTotal)
        {
            decimal paidAmount = 0;

            paidAmount = Ce.Amount;
                
            switch (FactorType)
            {
                case ComissionFactorType.Percentage:
                    paidAmount = (this.Factor * paidAmount) / 100;
                    break;
                case ComissionFactorType.Fixed:
                    paidAmount = Factor;
                    break;
            }
            return paidAmount;
        }





        // Passes a null DataCon to the main Save overload.
        public virtual int Save()
        {
            return Save(null);
        }


        // The link rows are removed before base.Delete removes the commission row itself.
        public virtual void  Delete ()
        {
            DbTools.ExecuteNonQuery("Delete from GlobalComissionEmployees where EmployeeComissionID=@ID", DataCon.ConnectionString, new IDataParameter[] { new System.Data.SqlClient.SqlParameter("@ID", GlobalComissionID) });
            base.Delete(null, "");
        }
        public virtual int Save(DataCon dcon)
        {
            // A rule needs a source: at least one of PaymentOptionID or ExpenseTypeID must be
            // non-zero.
            if (PaymentOptionID == 0 && ExpenseTypeID == 0)
                throw new Exception("Invalid Comission , set either the expense type or the payment type ");
            // When both are set, the payment option wins: ExpenseTypeID 4 with PaymentOptionID 2
            // is saved with ExpenseTypeID 0. When PaymentOptionID is 0, nothing changes.
            if (PaymentOptionID == 0)
                PaymentOptionID = 0;
            else
                ExpenseTypeID =0;

            // The base save runs first, so the link rows use GlobalComissionID as it stands after
            // that save.
            int result = base.Save(dcon);
            // Links are only written when Employees was read; removals are not handled here, since
            // RemoveEmployee deletes its link row at once.
            if (!(_employees == null))
            {
                foreach (Employee emp in this._employees)
                {
                    try
                    {

                        // This update changes no data; its affected-row count only tests whether
                        // the link exists, and 0 triggers the insert. Both statements use
                        // DataCon.ConnectionString, not the dcon passed in.
                        string sql = "Update GlobalComissionEmployees set EmployeeID=" + emp.ID + " where EmployeeID=" + emp.ID + " and EmployeeComissionID=" + GlobalComissionID;
                        int Reso = DbTools.ExecuteNonQuery(sql, DataCon.ConnectionString);

                        if (Reso == 0)
                        {
                            sql = "Insert Into GlobalComissionEmployees (EmployeeComissionID ,EmployeeID  ) Values  " +
                            "( " + GlobalComissionID + "," + emp.ID + ")";
                            DbTools.ExecuteNonQuery(sql, DataCon.ConnectionString);
                        }
                    }
                    catch (Exception)
                    {
                        throw;
                    }
                }
            }
            // Both caches are reset after every successful save, whether or not the employee links
            // changed.
            Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.PaymentOptions);
            Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.CaseExpenses);
            return result;
        }
        // Columns are read by position, so the EmpsCommission query must return them in this
        // order: 0 ID, 2 ExpenseTypeID, 3 Status, 4 Factor, 5 FactorType, 6 ItemID, 7 FromTime, 8
        // ToTime, 9 TimeDateRange, 10 Type, 11 PaymentOptionID; column 1 is never read. Null
        // nullable columns leave the property at its current value.
        public virtual  void Fill(IDataReader reader)
        {
            GlobalComissionID = reader.GetInt32(0);

            if (!reader.IsDBNull(2))
                ExpenseTypeID = reader.GetInt32(2);

            Status = (ObjectStatus)reader.GetInt32(3);
            Factor= reader.GetDecimal(4);
            FactorType = (ComissionFactorType)reader.GetInt32(5);


            if (!reader.IsDBNull(6))
              ItemID = reader.GetInt32(6);

            if (!reader.IsDBNull(7))
                FromTime = reader.GetDateTime(7);

            if (!reader.IsDBNull(8))
                ToTime = reader.GetDateTime(8);

            if (!reader.IsDBNull(9))
                TimeDateRange = reader.GetInt32(9);

            Type = (ComissionType)reader.GetInt32(10);

            if (!reader.IsDBNull(11))
                PaymentOptionID = reader.GetInt32(11);

            // MarkClean is called only after every property has been assigned.
            base.MarkClean();
        }

        // Reading Employees here forces the link rows to load first, so an ID already linked is
        // not added twice; a new link reaches the database only on Save.
        public virtual void AddEmployee(int EmployeeID)
        {
            bool found = false ; 
            foreach (Employee emp in this.Employees)
            {
                if (emp.ID == EmployeeID)
                { found = true; break; }
            }

            if (!found)
            {
                this.Employees.Add(new Employee(EmployeeID,true) , false);
            }
           
        }

        // The employee leaves the list at once, and when the commission already has an ID its link
        // row is deleted immediately rather than on Save.
        public virtual void RemoveEmployee(int EmployeeID)
        {
            foreach (Employee emp in this.Employees)
            {
                if (emp.ID == EmployeeID)
                {
                    this.Employees.Remove(emp);
                    if (globalCommissionID> 0)
                    {
                        DbTools.ExecuteNonQuery("Delete from GlobalComissionEmployees where EmployeeID=" + EmployeeID + " and EmployeeComissionID=" + GlobalComissionID, DataCon.ConnectionString); 
                    }
                }
            }
        }



        // The ID is appended as a where clause to the shared commission query; Fill runs for each
        // returned row, so the last row's values are the ones kept.
        public virtual bool Load(int EmployeeComissionID)
        {
            IDataReader dr = DbTools.ExecuteReader(Sqls.GetIt(SQPE.EmpsCommission) + "  where EmployeeComissionID = " + EmployeeComissionID, null, DataCon.ConnectionString);
            try
            {
                while (dr.Read())
                {
                    this.Fill(dr);
                }
            }
            finally
            {
                if (dr != null)
                {
                    dr.Dispose();
                }
            }
            return true;
        }
        #endregion


    }

   
}
