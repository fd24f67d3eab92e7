/*
 * Holds one charge line on a case and works its amount out from the case totals. Its settings come
 * either from a copy of its cached charge type (FillFromCache, the XML Fill) or from a type row
 * (Fill, FillTableExp). While AutoCalc is on, ProcessExpense turns Factor and ExpenseCalcType into
 * Value. The ProcessingInProgress flag tells worked or loaded amounts apart from hand edits. While
 * it is set, the Value setter skips the rights check and leaves AutoCalc and ValueChanged alone. A
 * hand edit turns AutoCalc off and raises ValueChanged for its listeners.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Xml;
using System.Xml.Serialization;
using Dramelio.Catalog;
using Dramelio.Common;
using Dramelio.Common.Caching;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Interfaces;
using Dramelio.Inventory;
using Dramelio.Logging;
using Dramelio.Model.Employees.Commissions;

namespace Dramelio.Order.Expenses
{
    /// <summary>
    /// A charge on a case (sub total, discount, tax, service charge, amount due ...), worked from
    /// its CaseExpenseType by ProcessExpense, as BillExpense is on a vendor bill. Kept in
    /// CurrentCasesExpenses (CasesExpenses with archive tables, CaseExpenseCollection.TableName).
    /// </summary>
    [Serializable]
    [XmlRoot("CasesExpenses")]
    [DBTable("CurrentCasesExpenses", new string[] { "CaseExpenseID" }, "CaseExpenseID")]
    public class CaseExpense : TORVARABase, IJobExpenseItem
    {
        public delegate void ValueChangedEventHandler(CaseExpense ChangedItem);
        // The event is not serialized, so listeners do not travel with a serialized line, and
        // Clone clears it as well.
        [field: NonSerialized]
        public event ValueChangedEventHandler ValueChanged;

        internal JobCase _jobCase;
        // This flag is set while values are worked or loaded, and the Value setter reads it to
        // tell those writes apart from hand edits.
        internal bool ProcessingInProgress;
        private decimal _Value;
        private bool _AutoCalc = true;
        // This holds Factor as Fill read it, before FillTableExp puts a table's own factor over
        // it, and CopyType carries it over from the cached type.
        private decimal _BaseFactor;
        private CalculationType _baseCalcType;
        private TableCaseExpenseTypes _Tables;
        private List<EmployeeComission> _Commissions;
        private GlobalComissionCollection _GlblCommissions;

        public CaseExpense()
        {
            // Writes go to the table named by CaseExpenseCollection.TableName, trimmed, and not to
            // the one fixed in DBTable.
            TableName = CaseExpenseCollection.TableName.Trim();
            Title = "";
        }

        public CaseExpense(JobCase ParentCase) : this()
        {
            _jobCase = ParentCase;
            // Without a parent case, CaseID stays 0 until it is set.
            if (ParentCase != null) CaseID = ParentCase.ID;
        }

        #region Fields
        [DBField("CaseExpenseID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int CaseExpenseID { get; set; }

        [DBField("CaseExpenseTypeID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int CaseExpenseTypeID { get; set; }

        [DBField("CaseID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int CaseID { get; set; }

        [DBField("InvoiceID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int InvoiceID { get; set; }

        [DBField("TaxAgencyID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int TaxAgencyID { get; set; }

        [DBField("Factor", SqlDbType.Decimal, false)]
        public virtual decimal Factor { get; set; }

        [DBField("ExpenseCalcType", SqlDbType.Int, false)]
        public virtual CalculationType ExpenseCalcType { get; set; }

        /// <summary>
        /// The amount, in cents (Amount Due is given the net total by
        /// CaseExpenseCollection.ProcessExpenses). Setting a value by hand checks the right to
        /// change that kind of charge and stops it being worked out again (AutoCalc).
        /// </summary>
        [DBField("Value", SqlDbType.Decimal, false)]
        public virtual decimal Value
        {
            // Only the read is rounded to cents, while the field keeps full precision, so the
            // setter compares against the unrounded amount.
            get { return Math.Round(_Value, 2); }
            set
            {
                // Setting the same amount does nothing: there is no rights check and no event, and
                // AutoCalc is kept.
                if (value == _Value) return;
                // Worked or loaded values and dynamic totals skip the rights check, and every
                // other write is checked against the right for its kind of charge.
                if (!ProcessingInProgress && ExpenseCalcType != CalculationType.Dynamically)
                    switch (ItemType)
                    {
                        case CaseExpenseItemType.Discount:
                            AuthorizationCheck(ActionType.ChangeDiscount, GetType());
                            break;
                        case CaseExpenseItemType.Tax:
                        case CaseExpenseItemType.SalesTax:
                            AuthorizationCheck(ActionType.ChangeTaxes, GetType());
                            break;
                        case CaseExpenseItemType.SubTotal:
                        case CaseExpenseItemType.NetTotal:
                            break;
                        default:
                            AuthorizationCheck(ActionType.ChangeJobCharges, GetType());
                            break;
                    }
                // The amount is stored before the event is raised, so listeners see the new value.
                _Value = value;
                RaiseValueChangedEvent();
            }
        }

        [DBField("AutoCalc", SqlDbType.Bit, false)]
        public virtual bool AutoCalc
        {
            get { return _AutoCalc; }
            set
            {
                if (_AutoCalc == value) return;
                _AutoCalc = value;
                // Lines not saved yet are not logged.
                if (CaseExpenseID == 0) return;
                // The logged action follows the charge kind, with the same split the Value setter
                // uses for its rights checks.
                if (ItemType == CaseExpenseItemType.Discount)
                    LogItems.Add("Changing Discount " + ItemType, ActionType.ChangeDiscount, CaseID);
                else if (ItemType == CaseExpenseItemType.SalesTax || ItemType == CaseExpenseItemType.Tax)
                    LogItems.Add((value ? "Adding Charge " : "Removing Charge ") + ItemType, ActionType.ChangeTaxes, CaseID);
                else
                    LogItems.Add((value ? "Adding Charge " : "Removing Charge ") + ItemType, ActionType.ChangeJobCharges, CaseID);
            }
        }
        #endregion

        #region Properties taken from the expense type
        public virtual CaseExpenseItemType ItemType { get; set; }
        public virtual CalculationFromType ExpenseCalcFrom { get; set; }
        public virtual string Title { get; set; }
        public virtual int SortOrder { get; set; }

        public virtual ApplyTableType BaseTableType { get; protected set; }

        public virtual decimal BaseFactor
        {
            get { return _BaseFactor; }
        }

        public virtual TableCaseExpenseTypes Tables
        {
            get
            {
                // The list is read only once, so a CaseExpenseTypeID set later does not reload it,
                // and a line with no type keeps an empty list.
                if (_Tables == null)
                {
                    _Tables = new TableCaseExpenseTypes();
                    if (CaseExpenseTypeID > 0) _Tables.Load(CaseExpenseTypeID);
                }
                return _Tables;
            }
        }

        [Browsable(false), XmlIgnore]
        public virtual JobCase ParentCase
        {
            get { return _jobCase; }
            protected set { _jobCase = value; }
        }

        [Browsable(false), XmlIgnore]
        public virtual IJobCase JobCase
        {
            get { return _jobCase; }
        }

        [Browsable(false), XmlIgnore]
        public virtual GlobalComissionCollection GlblCommissions
        {
            // This is read only once per line, for the type ID the line has at that moment.
            get { return _GlblCommissions ?? (_GlblCommissions = GlobalComissionCollection.GetComissions(CaseExpenseTypeID)); }
        }

        [Browsable(false), XmlIgnore]
        public virtual List<EmployeeComission> Comissions
        {
            get { return _Commissions ?? (_Commissions = EmployeeComissionExtenstion.GetComission(_Commissions, CaseExpenseTypeID, DBContext)); }
        }
        #endregion

        #region Methods
        private void RaiseValueChangedEvent()
        {
            // Worked values and the dynamic totals raise nothing and keep AutoCalc.
            if (ProcessingInProgress || ExpenseCalcType == CalculationType.Dynamically) return;
            // Only hand edits get here, so the line stops following ProcessExpense and keeps the
            // typed amount; for a saved line the AutoCalc setter also logs the change.
            AutoCalc = false;
            if (ValueChanged != null) ValueChanged(this);
        }

        /// <summary>
        /// Works the value out from the totals when AutoCalc is on: on the sub total, or on the
        /// net total so far when the type is worked from it. A zero divisor leaves 0.
        /// </summary>
        public virtual void ProcessExpense(decimal SubTotal, decimal NetTotal)
        {
            // The flag lets the Value write below skip the rights check and keep AutoCalc on, and
            // the finally clears it on every path, early returns included.
            ProcessingInProgress = true;
            try
            {
                if (!AutoCalc) return;
                // With ExpenseCalcFrom set to NetTotal, the charge is worked on the total that
                // includes the earlier charges, for example 220 instead of a sub total of 200.
                decimal baseValue = ExpenseCalcFrom == CalculationFromType.NetTotal ? NetTotal : SubTotal;
                decimal newValue = 0;
                switch (ExpenseCalcType)
                {
                    case CalculationType.Add:
                        // Add and Subtract shift the base by Factor: a base of 100 with Factor 5
                        // gives 105 or 95.
                        newValue = baseValue + Factor;
                        break;
                    case CalculationType.Subtract:
                        newValue = baseValue - Factor;
                        break;
                    case CalculationType.Fixed:
                        newValue = Factor;
                        break;
                    // Factor is a percent here, so Factor 15 on a base of 200 gives 30.
                    case CalculationType.Precentage:
                        newValue = (baseValue * Factor) / 100m;
                        break;
                    case CalculationType.Divided:
                        // Factor 4 on a base of 200 gives 50, and Factor 0 gives 0 instead of a
                        // division error.
                        newValue = Factor == 0 ? 0 : baseValue / Factor;
                        break;
                    // Any other calculation type, such as Dynamically, leaves Value as it is.
                    default:
                        return;
                }
                // The result is rounded to cents: 15 percent of 33.33 is 4.9995, which is stored
                // as 5.00.
                Value = Math.Round(newValue, 2);
            }
            finally
            {
                ProcessingInProgress = false;
            }
        }

        /// <summary>
        /// Copies the type's settings onto this line.
        /// </summary>
        private void CopyType(CaseExpense type)
        {
            // Only the type's settings are copied; the line's own IDs, Value and AutoCalc are left
            // alone.
            TaxAgencyID = type.TaxAgencyID;
            Factor = type.Factor;
            _BaseFactor = type._BaseFactor;
            ExpenseCalcType = type.ExpenseCalcType;
            _baseCalcType = type._baseCalcType;
            ExpenseCalcFrom = type.ExpenseCalcFrom;
            ItemType = type.ItemType;
            Title = type.Title;
            SortOrder = type.SortOrder;
            BaseTableType = type.BaseTableType;
        }

        private static object Column(IDataRecord reader, string name)
        {
            // The column is looked up by name, ignoring case, and a missing column and a NULL both
            // return null, so callers cannot tell them apart.
            for (int i = 0; i < reader.FieldCount; i++)
                if (string.Equals(reader.GetName(i), name, StringComparison.OrdinalIgnoreCase))
                    return reader.IsDBNull(i) ? null : reader.GetValue(i);
            return null;
        }

        /// <summary>
        /// Fills from a row of CasesExpenseTypes (the cached charge kinds); the line's own
        /// columns come along when the select joins them.
        /// </summary>
        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            object v;
            if ((v = Column(reader, "ExpenseCalcFrom")) != null) ExpenseCalcFrom = (CalculationFromType)AConv.ToInt(v);
            if ((v = Column(reader, "ItemType")) != null) ItemType = (CaseExpenseItemType)AConv.ToInt(v);
            if ((v = Column(reader, "Title")) != null) Title = v.ToString();
            if ((v = Column(reader, "SortOrder")) != null) SortOrder = AConv.ToInt(v);
            if ((v = Column(reader, "TableTypes")) != null) BaseTableType = (ApplyTableType)AConv.ToInt(v);
            // A kind's discount is put on a case only when given (ChangeDiscount, Charge).
            if (Column(reader, "AutoCalc") == null) _AutoCalc = ItemType != CaseExpenseItemType.Discount;
            // This keeps the type's own factor and calculation type before any table factor
            // replaces Factor.
            _BaseFactor = Factor;
            _baseCalcType = ExpenseCalcType;
            // The line is marked clean so the fill itself does not count as a change.
            MarkClean();
        }

        /// <summary>
        /// Fills from a row of CasesExpenseTypes joined with a table, whose own factor is DifFactor.
        /// </summary>
        public virtual void FillTableExp(IDataReader reader)
        {
            Fill(reader);
            // When the join gives no DifFactor, the type's Factor stays.
            object v = Column(reader, "DifFactor");
            if (v != null) Factor = AConv.ToDecimal(v);
            // The line is marked clean again, because Factor was changed after Fill.
            MarkClean();
        }

        /// <summary>
        /// Fills a stored line: its type's settings from the cached types, then the line's own
        /// columns over them.
        /// </summary>
        public virtual void FillFromCache(IDataReader reader)
        {
            // The type ID is read first so that the matching cached type can be found.
            CaseExpenseTypeID = AConv.ToInt(Column(reader, "CaseExpenseTypeID"));
            foreach (IJobExpenseItem cached in CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses))
            {
                CaseExpense type = cached as CaseExpense;
                // The first cached type with the same ID is used, and with no match the type
                // settings keep their defaults.
                if (type == null || type.CaseExpenseTypeID != CaseExpenseTypeID) continue;
                CopyType(type);
                break;
            }
            // While the flag is set, a Value written during FillFields skips the rights check and
            // does not turn AutoCalc off, and afterwards the earlier flag value is put back.
            bool processing = ProcessingInProgress;
            ProcessingInProgress = true;
            this.FillFields(reader);
            ProcessingInProgress = processing;
            MarkClean();
        }

        /// <summary>
        /// Fills the line from the attributes of its node, its type's settings from the cache.
        /// </summary>
        public virtual void Fill(XmlNode node, XmlNodeList nodes)
        {
            XmlAttribute type = node.Attributes["CaseExpenseTypeID"];
            // Without this attribute the type's settings are not copied.
            if (type != null)
            {
                CaseExpenseTypeID = AConv.ToInt(type.Value);
                foreach (IJobExpenseItem cached in CacheStorage.GetItem<CaseExpenseCollection>(CacheItemStatusType.CaseExpenses))
                {
                    CaseExpense t = cached as CaseExpense;
                    if (t == null || t.CaseExpenseTypeID != CaseExpenseTypeID) continue;
                    CopyType(t);
                    break;
                }
            }
            // Attribute values count as loaded, not typed, so Value skips the rights check and
            // does not turn AutoCalc off; at the end the flag is cleared, not restored.
            ProcessingInProgress = true;
            XmlAttribute a;
            if ((a = node.Attributes["Value"]) != null) Value = AConv.ToDecimal(a.Value);
            if ((a = node.Attributes["Factor"]) != null) Factor = AConv.ToDecimal(a.Value);
            if ((a = node.Attributes["ExpenseCalcType"]) != null) ExpenseCalcType = (CalculationType)AConv.ToInt(a.Value);
            // AutoCalc is set through the field, so no log entry is written.
            if ((a = node.Attributes["AutoCalc"]) != null) _AutoCalc = AConv.ToBool(a.Value, true);
            if ((a = node.Attributes["InvoiceID"]) != null) InvoiceID = AConv.ToInt(a.Value);
            ProcessingInProgress = false;
        }

        /// <summary>
        /// A copy of this charge for another case, as a new line.
        /// </summary>
        public virtual CaseExpense Clone(JobCase NewJob)
        {
            CaseExpense copy = (CaseExpense)base.Clone();
            // Handlers attached to the original do not follow the copy.
            copy.ValueChanged = null;
            copy._jobCase = NewJob;
            // ID 0 makes the copy save as a new line, and until then AutoCalc changes on it are
            // not logged.
            copy.CaseExpenseID = 0;
            copy.CaseID = NewJob != null ? NewJob.ID : 0;
            return copy;
        }
        #endregion
    }
}
