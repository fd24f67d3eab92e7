/*
 * Stores one employee commission rule and works out the commission it pays on a case payment or a
 * case expense. A rule targets either an expense type or a payment option, and its Type can limit
 * it to the employee's own orders. Rows map to the EmployeeComissions table through the DBField
 * attributes. Load and Fill read a row, and Save refuses a rule that sets neither target, then
 * resets the payment option and case expense caches. Description builds display text and caches a
 * database lookup on first read. Both GetComission overloads end with the same factor step:
 * Percentage scales the base amount and Fixed replaces it.
 */
namespace Dramelio.Model.Employees.Commissions
{
    using System;
    using System.ComponentModel;
    using System.Data;
    using Dramelio.Common.Caching;
    using Dramelio.Companies;
    using Dramelio.Common;
    using Dramelio.Payments;
    using Dramelio.Data.Attributes;
    using Dramelio.Data;
    using Dramelio.Data.Tools;
    using Dramelio.Inventory;
    using Dramelio.Order.Expenses;
    using System.Xml.Serialization;

    [Serializable()]
    [DBTable("EmployeeComissions", new string[] { "EmployeeComissionID" }, "EmployeeComissionID", "FillPricekey")]
    [System.Xml.Serialization.XmlRoot("EmployeeComissions")]
    public class EmployeeComission : CompanyBusinessObject, IEmployeeComission
    {

        public EmployeeComission()
        {
            this.MyType = CompanyObjectType.EmployeeCommission;
        }
        private Employee _Emp;

        public virtual Employee Employee
        {
            get
            {
                // The Employee is built from EmployeeID on first access and then reused, so a
                // later change to EmployeeID does not refresh it unless the setter is used.
                return _Emp ?? (_Emp = new Employee(this.EmployeeID, true));
            }
            protected set
            {
                _Emp = value;
            }
        }

        /// <summary>
        /// Gets or sets the ID
        /// </summary>
        [DBField("EmployeeComissionID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int EmployeeComissionID
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets FromTime
        /// </summary>
        [DBField("FromTime", SqlDbType.DateTime, true)]
        public virtual DateTime FromTime
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets ToTime
        /// </summary>
        [DBField("ToTime", SqlDbType.DateTime, true)]
        public virtual DateTime ToTime
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets Status
        /// </summary>
        [DBField("Status", SqlDbType.Int, false)]
        public virtual ObjectStatus Status
        {
            get;
            set;
        }
        private string _ExpenseName;

        public virtual string Description
        {
            get
            {

                // The looked-up name is cached per instance, so a later change to ExpenseTypeID or
                // PaymentOptionID leaves the old name in place.
                if (this._ExpenseName == null)
                {
                    if (this.ExpenseTypeID > 0)
                    {
                        CalculationFromType t = CalculationFromType.SubTotal;
                        // For expense-type rules the text shows the calculation basis read from
                        // CasesExpenseTypes, cast to CalculationFromType, and not a name for the
                        // expense type itself.
                        t = (CalculationFromType)DbTools.ExecuteScaller("Select ExpenseCalcFrom from CasesExpenseTypes where CaseExpenseTypeID=" + this.ExpenseTypeID);
                        this._ExpenseName = t.ToString();
                    }
                    else
                    {
                        string val = null;
                        // Payment-option rules show the name of the payment option instead.
                        val = Convert.ToString(DbTools.ExecuteScaller("select Name from paymentoptions Where PaymentOptionID=" + this.PaymentOptionID));
                        this._ExpenseName = val.ToString();
                    }


                }
                string des = null;
                // Factor is formatted with the current culture's currency format, even for
                // percentages. With Factor 10, Percentage, basis SubTotal and Type HisOrders under
                // en-US, the result is "$10.00%  From SubTotal ( Only for His/Her Orders ) ".
                des = Convert.ToString(this.Factor.ToString("C"));
                if (this.FactorType == ComissionFactorType.Percentage)
                {
                    des = des + "% ";
                }
                else
                {
                    des = des + " Fixed ";
                }
                des = des + " From " + this._ExpenseName;
                // Any Type other than HisOrders is labelled as covering the whole order.
                des = des + Convert.ToString(this.Type != ComissionType.HisOrders ? " (All The Order )" : " ( Only for His/Her Orders ) ");

                return des;
            }
            // Assigned values are discarded, so the text is always rebuilt from the other fields.
            set
            {
            }
        }

        /// <summary>
        /// Gets or sets EmployeeID
        /// </summary>
        [DBField("EmployeeID", SqlDbType.Int)]
        [Browsable(false)]
        public virtual int EmployeeID
        {
            get;
            set;
        }

        // The interface's ComissionID reads and writes the same value as EmployeeComissionID.
        int IEmployeeComission.ComissionID
        {
            get
            {
                return this.EmployeeComissionID;
            }
            set
            {
                this.EmployeeComissionID = value;
            }
        }

        /// <summary>
        /// Gets or sets ExpenseTypeID
        /// </summary>
        [DBField("ExpenseTypeID", SqlDbType.Int)]
        public virtual int ExpenseTypeID
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets PaymentOptionID
        /// </summary>
        [DBField("PaymentOptionID", SqlDbType.Int)]
        public virtual int PaymentOptionID
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets Type
        /// </summary>
        [DBField("Type", SqlDbType.Int, false)]
        public virtual ComissionType Type
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets Factor
        /// </summary>
        [DBField("Factor", SqlDbType.Int, false)]
        public virtual decimal Factor
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets FactorType
        /// </summary>
        [DBField("FactorType", SqlDbType.Int, false)]
        public virtual ComissionFactorType FactorType
        {
            get;
            set;
        }

        /// <summary>
        /// Gets or sets ItemID
        /// </summary>
        [DBField("ItemID", SqlDbType.Int)]
        [Browsable(false)]
        public virtual int ItemID
        {
            get;
            set;
        }

        // FromDate and ToDate on the interface are views of FromTime and ToTime.
        DateTime IEmployeeComission.FromDate
        {
            get
            {
                return this.FromTime;
            }
            set
            {
                this.FromTime = value;
            }
        }

        DateTime IEmployeeComission.ToDate
        {
            get
            {
                return this.ToTime;
            }
            set
            {
                this.ToTime = value;
            }
        }

        /// <summary>
        /// Gets or sets TimeDateRange
        /// </summary>
        [DBField("TimeDateRange", SqlDbType.Int)]
        public virtual int TimeDateRange
        {
            get;
            set;
        }

        // The payment amount is the base. Percentage with Factor 10 on 250 gives 25, Fixed returns
        // Factor whatever the amount, and any other factor type returns the full amount.
        public virtual decimal GetComission(CasePayment Ce, decimal EmployeeOrdersSubTotal)
        {
            decimal  v = new decimal(0);

            v = Ce.Amount;
 


            switch (this.FactorType)
            {
                case ComissionFactorType.Percentage:

                    v = (this.Factor * v) / 100;

                    break;
                case ComissionFactorType.Fixed:
                    v = this.Factor;
                    break;
                default:
                    break;
            }

            return v;

        }

        public virtual decimal GetComission(CaseExpense Ce, decimal EmployeeOrdersSubTotal)
        {

            // ProcessExpense is run on the object returned by Clone, not on Ce itself.
            CaseExpense Expense = (CaseExpense)Ce.Clone();
            decimal v = new decimal(0);
            decimal ExpenseBaseTotal = new decimal(0);
            decimal OrderTotal = new decimal(0);


            // The parent case's expense NetTotal and Subtotal are the inputs that ProcessExpense
            // receives.
            ExpenseBaseTotal = Ce.ParentCase.Expenses.NetTotal;
            OrderTotal = Ce.ParentCase.Expenses.Subtotal;

            // For expense-type rules the base is the expense value. Otherwise it is the amount of
            // the first applied payment whose option matches; if none matches, the base stays 0.
            if (this.ExpenseTypeID > 0)
            {
                v = Expense.Value;
            }
            else
            {
                foreach (CasePayment p in Ce.ParentCase.AppliedPayments)
                {
                    if (p.PaymentOptionID == this.PaymentOptionID)
                    {
                        v = p.Amount;
                        break;
                    }
                }
            }


            // TotalOrders processes the expense against the whole order subtotal, and HisOrders
            // against the subtotal passed in for the employee's orders. Other types leave the
            // expense unprocessed.
            switch (this.Type)
            {
                case ComissionType.TotalOrders:
                    Expense.ProcessExpense(OrderTotal, ExpenseBaseTotal);
                    break;
                case ComissionType.HisOrders:
                    Expense.ProcessExpense(EmployeeOrdersSubTotal, ExpenseBaseTotal);
                    break;
                default:
                    break;
            }

            // Rereading Value after processing makes expense-type rules use the recalculated value
            // and replaces the earlier read. Payment-option rules keep the payment amount.
            if (this.ExpenseTypeID > 0)
            {
                v = Expense.Value;
            }

            // For example, Factor 5 as Percentage on a processed value of 200 gives 10; Fixed
            // gives 5 regardless.
            switch (this.FactorType)
            {
                case ComissionFactorType.Percentage:

                    v = (this.Factor * v) / 100;

                    break;
                case ComissionFactorType.Fixed:
                    v = this.Factor;
                    break;
                default:
                    break;
            }

            return v;

        }

        #region Saving Data Methods

        public virtual int Save()
        {
            // Saving without a connection passes null through to the overload below.
            return this.Save(null);
        }

        public  virtual int Save(DataCon dcon)
        {

            // The check runs before anything is written, so a rule with both IDs at 0 throws and
            // nothing is saved.
            if (this.PaymentOptionID == 0 &  this.ExpenseTypeID == 0)
            {
                throw new Exception("Invalid Comission , set either the expense type or the payment type ");
            }
            int s = base.Save(dcon);

            // The caches are reset only after base.Save returns without throwing.
            CacheStorage.ResetItem(CacheItemStatusType.PaymentOptions);
            CacheStorage.ResetItem(CacheItemStatusType.CaseExpenses);

            return s;

        }

        #endregion

        #region Loading Data Methods

        /// <summary>
        /// Fills the instance from the passed reader.
        /// </summary>
        /// <param name="reader">The reader to be used to populate this instance.</param>
        public virtual void Fill(System.Data.IDataReader reader)
        {

            // Columns are read by position in this order: ID, EmployeeID, ExpenseTypeID, Status,
            // Factor, FactorType, ItemID, FromTime, ToTime, TimeDateRange, Type, PaymentOptionID.
            // A query with a different column order fills the wrong properties.
            this.EmployeeComissionID = reader.GetInt32(0);
            this.EmployeeID = reader.GetInt32(1);
            if (!reader.IsDBNull(2))
            {
                // A NULL in a nullable column leaves that property's current value; on a fresh
                // instance that is 0 or DateTime.MinValue.
                this.ExpenseTypeID = reader.GetInt32(2);
            }
            this.Status = (ObjectStatus)reader.GetInt32(3);
            // Factor is read as a decimal, although its DBField attribute declares SqlDbType.Int.
            this.Factor = reader.GetDecimal(4);
            this.FactorType = (ComissionFactorType)reader.GetInt32(5);
            if (!reader.IsDBNull(6))
            {
                this.ItemID = reader.GetInt32(6);
            }
            if (!reader.IsDBNull(7))
            {
                this.FromTime = reader.GetDateTime(7);
            }
            if (!reader.IsDBNull(8))
            {
                this.ToTime = reader.GetDateTime(8);
            }
            if (!reader.IsDBNull(9))
            {
                this.TimeDateRange = reader.GetInt32(9);
            }
            this.Type = (ComissionType)reader.GetInt32(10);
            if (!reader.IsDBNull(11))
            {
                this.PaymentOptionID = reader.GetInt32(11);
            }


            // The instance is marked clean only after every column has been copied in.
            this.MarkClean();
        }

        /// <summary>
        /// Deletes the current instance from the database.
        /// </summary>
        public virtual void Delete()
        {
            // Deletion goes through the base class with a null connection and an empty string
            // argument.
            base.Delete(null, "");
        }

        /// <summary>
        /// Loads the instance if it exists.
        /// </summary>
        /// <param name="EmployeeComissionID">The ID of the instance to be loaded.</param>
        /// <returns>True if successful.</returns>
        public virtual bool Load(int EmployeeComissionID)
        {
            // The where clause is built by concatenating the integer ID, so Load(7) passes " where
            // EmployeeComissionID=7" to the base loader.
            return base.Load(" where EmployeeComissionID=" + EmployeeComissionID);
        }
        #endregion
    }
}
