/*
 * Models one charge, discount or tax line attached to a bill, mapped to the BillsExpenses table
 * through the DB attributes and saved through the base class. Rows are loaded by Fill,
 * FillFromCache or FillTableExp, each reading fixed column positions. Fill and FillTableExp take
 * the expense type's defaults first, and Fill and FillFromCache then apply the bill's own stored
 * values where the row has them. ProcessExpense recomputes Value from the bill's totals using
 * Factor and ExpenseCalcType. A manual change to Value runs an authorization check, switches
 * AutoCalc off and raises ValueChanged, so later recalculations leave the hand-entered amount
 * alone.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;

using System.Text;
using System.Windows.Forms;
using System.Xml.Serialization;
using Dramelio.Catalog;
using Dramelio.Common.Caching;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;

using Dramelio.Logging;
using Dramelio.Model.Employees.Commissions;
using Dramelio.Order.Expenses;
using System.ComponentModel;


namespace Dramelio.Inventory
{
	/// <summary>
	/// An expense belongs to one bill through _jobBill and BillID. Its type-level settings come
	/// from the joined expense type row.
	/// </summary>
	[Serializable]
	[XmlRoot(" BillsExpenses ")]
	[DBTable("BillsExpenses", new string[] { "BillExpenseID" }, "BillExpenseID", "FillPricekey", false)]
	public class BillExpense :  TORVARABase
	{
		#region Fields

		// Type default factor kept apart from Factor, which a bill row may override.
		private decimal _BaseFactor;

		private ApplyTableType _BaseTableType;

		private CalculationFromType _ExpenseCalcFrom;

		private int _SortOrder;

		private string _Title;

		private decimal _Value;

		// Type default calculation type, kept apart from ExpenseCalcType.
		private CalculationType _baseCalcType;

		private List<EmployeeComission> _Commissions;

		private GlobalComissionCollection _GlblCommissions;

		internal Bill _jobBill;

		// True while ProcessExpense runs, so that its own write to Value raises no ValueChanged
		// event and leaves AutoCalc on.
		internal bool ProcessingInProgress = false;

		// Starts true, so a new expense is recalculated by ProcessExpense until its Value is set
		// by hand.
		private bool _AutoCalc = true;

		private ValueChangedEventHandler valueChanged;

		private int _taxAgencyID;

		private int _BillExpenseID;

		private BillExpenseItemType _itemType;

		private decimal _factor;

		private CalculationType _expenseCalcType;

		private int _expenseTypeID;

		private int _BillID;
	
		// Re-entry guard for the NetTotal branch of the Value getter.
		private bool workingFlag = false;

		#endregion Fields

		#region Constructors

		/// <summary>
		/// Initializes a new instance of the BillExpense class.
		/// </summary>
		public BillExpense()
		{
			TableName  = BillExpenses.TableName.Trim();

		}

		/// <summary>
		/// Initializes a new instance of the BillExpense class for the given bill.
		/// </summary>
		public BillExpense(Bill ParentBill)
		{
			this._jobBill = ParentBill;
			// ParentBill must not be null, since its BillID is read at once.
			BillID = ParentBill.BillID;
			TableName  = BillExpenses.TableName.Trim();
		}

		#endregion Constructors

		#region Properties

		[DBField("TaxAgencyID", SqlDbType.Int, true, false)]
		[Browsable(false)]
		public virtual int TaxAgencyID
		{
			get { return _taxAgencyID; }
			set { _taxAgencyID = value; }
		}

		public virtual CalculationFromType ExpenseCalcFrom
		{
			get { return _ExpenseCalcFrom; }
			set { _ExpenseCalcFrom = value; }
		}

		/// <summary>
		/// Gets or sets ParentBill
		/// </summary>
		public virtual Bill ParentBill
		{
			get { return _jobBill; }
			protected set { _jobBill = value; }
		}

		/// <summary>
		/// Gets JobBill
		/// </summary>
		public Bill JobBill
		{
			get { return _jobBill; }
		}

		[DBField("BillExpenseID", SqlDbType.Int, false, false)]
		[Browsable(false)]
		public virtual int BillExpenseID
		{
			get { return _BillExpenseID; }
			set { _BillExpenseID = value; }
		}

		public virtual int SortOrder
		{
			get { return _SortOrder; }
			set { _SortOrder = value; }
		}

		[DBField("ItemType", SqlDbType.Int, false, false)]
		public virtual BillExpenseItemType ItemType
		{
			get { return _itemType; }
			set { _itemType = value; }
		}

		[DBField("Factor", SqlDbType.Decimal, false, false)]
		public virtual decimal Factor
		{
			get { return _factor; }
			set { _factor = value; }
		}

		public virtual string Title
		{
			get { return _Title; }
			set { _Title = value; }
		}

		[DBField("ExpenseCalcType", SqlDbType.Int, false, false)]
		public virtual CalculationType ExpenseCalcType
		{
			get { return _expenseCalcType; }
			set { _expenseCalcType = value; }
		}

		[DBField("BillExpenseTypeID", SqlDbType.Int, false, false)]
		[Browsable(false)]
		public virtual int BillExpenseTypeID
		{
			get { return _expenseTypeID; }
			set { _expenseTypeID = value; }
		}

		[Browsable(false)]
		[DBField("BillID", SqlDbType.Int, false, false)]
		public virtual int BillID
		{
			get { return _BillID; }
			set { _BillID = value; }
		}

		[DBField("Value", SqlDbType.Decimal, false, false, true)]
		public virtual decimal Value
		{
			get
			{
				// A NetTotal line takes its value from the bill's expense collection. The flag
				// stops a nested read of this property from entering that branch again while the
				// total is being computed.
				if ((ItemType == BillExpenseItemType.NetTotal) && !workingFlag)
				{
					workingFlag = true;
					_Value = ParentBill.Expenses.NetTotal;
					workingFlag = false;
				}
				// Rounds to two decimals by formatting and parsing back, so 3.456 becomes 3.46.
				// Both steps use the current culture, so they agree.
				string decval = _Value.ToString("00.00");
				_Value = decimal.Parse(decval);
				return _Value;
			}
			set
			{
				// An unchanged value skips the authorization check and the event.
				if (value == _Value )
					return;
				// The item type is viewed as a LineItemType to choose which permission to check.
				// Types not listed are not checked. The check runs before _Value is assigned.
				switch (((LineItemType)ItemType))
				{
					case LineItemType.Discount:
						AuthorizationCheck(ActionType.ChangeDiscount, GetType());
						break;
					case LineItemType.ServiceChargeItem:
						AuthorizationCheck(ActionType.ChangeJobCharges, GetType());
						break;
					case LineItemType.TaxesItem:
					case LineItemType.SalesTaxItem:
						AuthorizationCheck(ActionType.ChangeTaxes, GetType());
						break;
				}

				_Value = value;
				RaiseValueChangedEvent();
			}
		}

		public virtual decimal BaseFactor
		{
			get { return _BaseFactor; }
		}

		[DBField("AutoCalc", SqlDbType.Bit, false, false, true)]
		public virtual bool AutoCalc
		{
			get
			{
				return _AutoCalc;
			}
			set
			{
				_AutoCalc = value;
				// Unsaved expenses (ID 0) change the flag without logging.
				if (BillExpenseID == 0)
					return;
				if( ItemType == BillExpenseItemType.Discount)
                {
					// Discounts log as a discount change. Taxes and all other types log as a
					// removed charge, whichever value the flag gets.
					LogItems.Add("Changing Discount " + ItemType.ToString(), ActionType.ChangeDiscount, BillID);
				}
				else if (ItemType == BillExpenseItemType.SalesTax  || ItemType == BillExpenseItemType.Tax)
				{
					LogItems.Add("Removing Charge " + ItemType.ToString(), ActionType.ChangeTaxes, BillID);
				}
				else
					LogItems.Add("Removing Charge " + ItemType.ToString(), ActionType.ChangeJobCharges, BillID);
			}
		}

		/// <summary>
		/// Gets or sets GlblCommissions
		/// </summary>
		public virtual GlobalComissionCollection GlblCommissions
		{
			get
			{
				// Loaded once by BillExpenseTypeID and then reused, so a later change of type ID
				// does not reload it.
				if (_GlblCommissions == null)
					_GlblCommissions = GlobalComissionCollection.GetComissions(BillExpenseTypeID);
				return _GlblCommissions;
			}
			protected set
			{
				_GlblCommissions = value;
			}
		}

		/// <summary>
		/// Gets or sets Comissions
		/// </summary>
		public virtual List<EmployeeComission> Comissions
		{
			get
			{
				// Same lazy, load-once pattern as GlblCommissions, using the DBContext of the base
				// class.
				if (_Commissions == null)
					_Commissions = EmployeeComissionExtenstion.GetComission(_Commissions, BillExpenseTypeID, DBContext);
				return _Commissions;
			}
			protected set
			{
				_Commissions = value;
			}
		}

		internal static string BaseSQl
		{
			get
			{
				// The right outer join returns every expense type, with null CE columns where no
				// expense row exists. This is why the fillers test IsDBNull on the expense
				// columns.
				return
					"Select Cet.* ," +
					"CE.BillExpenseID , CE.BillID, CE.Value,CE.ExpenseCalcType,Ce.Factor      " +
					"from  " + BillExpenses.TableName + "  CE " +
					"Right Outer Join BillsExpenseTypes CET on CE.BillExpenseTypeID = CET.BillExpenseTypeID ";
			}
		}

		public virtual ApplyTableType BaseTableType
		{
			get { return _BaseTableType; }
			protected set { _BaseTableType = value; }
		}

		public virtual CalculationType BaseCalcType
		{
			get { return _baseCalcType; }
			protected set { _baseCalcType = value; }
		}

		#endregion Properties

		#region Events

		public virtual event ValueChangedEventHandler ValueChanged
		{
			// Lock-free subscribe: it combines with the current delegate and retries if another
			// thread replaced valueChanged between the read and the compare-exchange.
			add
			{
				ValueChangedEventHandler prevhandler;
				ValueChangedEventHandler curEvt = valueChanged;

				do
				{
					prevhandler = curEvt;
					ValueChangedEventHandler newhandler = (ValueChangedEventHandler)System.Delegate.Combine(prevhandler, value);
					curEvt = System.Threading.Interlocked.CompareExchange<ValueChangedEventHandler>(ref valueChanged, newhandler, prevhandler);
				} while (curEvt != prevhandler);
			}
			remove
			{
				ValueChangedEventHandler prevhandler;
				ValueChangedEventHandler curEvt = valueChanged;

				do
				{
					prevhandler = curEvt;
					ValueChangedEventHandler newhandler = (ValueChangedEventHandler)System.Delegate.Remove(prevhandler, value);
					curEvt = System.Threading.Interlocked.CompareExchange<ValueChangedEventHandler>(ref valueChanged, newhandler, prevhandler);
				} while (curEvt != prevhandler);
			}
		}

		#endregion Events

		#region Methods

		private void RaiseValueChangedEvent()
		{
			// Skipped during ProcessExpense and for dynamically calculated lines. Otherwise a
			// manual change turns AutoCalc off, which makes ProcessExpense leave this value alone
			// from then on.
			if (ProcessingInProgress || ExpenseCalcType == CalculationType.Dynamically)
				return;
			AutoCalc = false;
			if (valueChanged != null)
			{
				valueChanged(this);
			}
		}

		
		protected internal virtual bool Load(int BillExpenseID)
		{
			// Fill is called for each returned row, so with several rows the last one wins. The
			// method returns true even when no row matched.
			string SqlStr = BaseSQl + " where BillExpenseID=" + BillExpenseID;
			using (IDataReader reader = DbTools.ExecuteReader(SqlStr, null, DataCon.ConnectionString))
			{
				while (reader.Read())
				{
					Fill(reader);
				}

			}
			return true;
		}

		protected internal virtual bool Save()
		{
			return Save(null);
		}

		
		protected internal virtual bool Save(DataCon dcon)
		{
			bool returnval = false;

			// Nothing is written and false is returned when the base dirty flag is clear.
			if (!dirty)
				return returnval;
			bool closeCon = false;
			// With no connection given, this method owns the connection: it commits, rolls back on
			// error and closes it. A connection passed by the caller is used as is and is not
			// committed, rolled back or closed here, so the transaction stays under the caller's
			// control.
			if (dcon == null)
				dcon = new DataCon(DataCon.ConnectionString);
			else
				closeCon = true;
			try
			{
				base.Save(dcon);
				if (!closeCon)
					dcon.Commit();
				returnval = true;
			}
			catch (Exception)
			{
				if (!closeCon)
					dcon.RollBack();
				// The exception is rethrown after any rollback, so callers still see the failure.
				throw;
			}
			finally
			{
				if (!closeCon)
				{
					dcon.Close();
					dcon.Dispose();
				}

			}
			return returnval;
		}

		protected internal virtual void FillFromCache(IDataReader reader)
		{

			// Column 0 is the type ID. The type-level settings are then copied from the first
			// cached expense with the same type. If none matches, those fields keep their current
			// values.
			BillExpenseTypeID = reader.GetInt32(0);
			foreach (BillExpense expense in CacheStorage.GetItem < BillExpenses>(CacheItemStatusType .BillExpenses ))
			{
				if (expense.BillExpenseTypeID != BillExpenseTypeID)
					continue;
				TaxAgencyID = expense.TaxAgencyID;
				Factor = expense.Factor;
				_BaseFactor = expense._BaseFactor;
				ExpenseCalcType = expense.ExpenseCalcType;
				_baseCalcType = expense._baseCalcType;
				_ExpenseCalcFrom = expense._ExpenseCalcFrom;
				Factor = expense.Factor;
				ItemType = expense.ItemType;
				_Title = expense._Title;
				_SortOrder = expense._SortOrder;
				_BaseTableType = expense._BaseTableType;
				break;
			}
			// Columns 1 to 7 hold the bill's stored values. Where they are not null, they override
			// what was copied from the cache.
			if (!reader.IsDBNull(1))
				BillExpenseID = reader.GetInt32(1);
			if (!reader.IsDBNull(2))
				BillID = reader.GetInt32(2);
			if (!reader.IsDBNull(3))
				_Value = reader.GetDecimal(3);
			if (!reader.IsDBNull(4))
				ExpenseCalcType = (CalculationType)(reader.GetValue(4).ToInt());
			if (!reader.IsDBNull(5))
				Factor = reader.GetDecimal(5);
			if (!reader.IsDBNull(6))
				_AutoCalc = reader.GetBoolean(6);
			if (!reader.IsDBNull(7))
				TaxAgencyID = reader.GetInt32(7);

		}

		
		protected internal virtual void Fill(IDataReader reader)
		{

			// Columns 0 to 8 are the expense type row. Factor and ExpenseCalcType start equal to
			// their base copies and may then be overridden below.
			BillExpenseTypeID = reader.GetInt32(0);
			if (!reader.IsDBNull(1))
				TaxAgencyID = reader.GetInt32(1);
			Factor = reader.GetDecimal(2);
			_BaseFactor = reader.GetDecimal(2);
			ExpenseCalcType = (CalculationType)(reader.GetValue(3).ToInt());
			_baseCalcType = (CalculationType)(reader.GetValue(3).ToInt());
			ExpenseCalcFrom = (CalculationFromType)(reader.GetValue(4).ToInt());
			ItemType = (BillExpenseItemType)(reader.GetValue(5).ToInt());
			Title = reader.GetString(6);
			SortOrder = reader.GetInt32(7);
			_BaseTableType = (ApplyTableType)reader.GetInt32(8);
			// More than nine columns means the expense columns are present. Each one is applied
			// only when not null, so a type with no saved expense keeps its defaults.
			if (reader.FieldCount > 9)
			{
				if (!reader.IsDBNull(9))
					BillExpenseID = reader.GetInt32(9);
				if (!reader.IsDBNull(10))
					BillID = reader.GetInt32(10);
				if (!reader.IsDBNull(11))
					_Value = reader.GetDecimal(11);
				if (!reader.IsDBNull(12))
					ExpenseCalcType = (CalculationType)(reader.GetValue(12).ToInt());
				if (!reader.IsDBNull(13))
					Factor = reader.GetDecimal(13);
				if (!reader.IsDBNull(14))
					_AutoCalc = reader.GetBoolean(14);
				if (!reader.IsDBNull(15))
					TaxAgencyID = reader.GetInt32(15);
				// An eighteenth column, when present and not null, takes precedence over every
				// earlier Factor.
				if (reader.FieldCount > 17)
					if (!reader.IsDBNull(17))
						Factor = reader.GetDecimal(17);
			}

		}

		protected internal virtual void FillTableExp(IDataReader reader)
		{
			BillExpenseTypeID = reader.GetInt32(0);
			if (!reader.IsDBNull(1))
				TaxAgencyID = reader.GetInt32(1);
			Factor = reader.GetDecimal(2);
			_BaseFactor = reader.GetDecimal(2);
			ExpenseCalcType = (CalculationType)(reader.GetValue(3).ToInt());
			_baseCalcType = (CalculationType)(reader.GetValue(3).ToInt());
			ExpenseCalcFrom = (CalculationFromType)(reader.GetValue(4).ToInt());
			ItemType = (BillExpenseItemType)(reader.GetValue(5).ToInt());
			Title = reader.GetString(6);
			SortOrder = reader.GetInt32(7);
			// Factor is finally read by name from DifFactor. Unboxing DBNull throws, so that
			// column must be non-null.
			Factor = (decimal)reader["DifFactor"];
		}

		#endregion Methods

		#region Delegates

		public delegate void ValueChangedEventHandler(BillExpense ChangedItem);

		#endregion Delegates


		public virtual void ProcessExpense(decimal SubTotal, decimal NetTotal)
		{
			this.ProcessingInProgress = true;

			// With AutoCalc off, for example after a manual edit, Value is left as it is.
			if (AutoCalc)
			{
				// The base is the bill items total, or the NetTotal argument when the line is
				// calculated from the net total.
				decimal _SubTotal = _jobBill.BillItems.Total;
				decimal NewValue = new decimal(0);
				if (ExpenseCalcFrom == CalculationFromType.NetTotal)
					_SubTotal = NetTotal;

				try
				{
					switch (ExpenseCalcType)
					{
						case CalculationType.Add:
							NewValue = _SubTotal + Factor;
							break;
						case CalculationType.Subtract:
							NewValue = _SubTotal - Factor;
							break;
						case CalculationType.Fixed:
							NewValue = Factor;
							break;
						// Factor is a percent: 200 with Factor 15 gives 30.
						case CalculationType.Precentage:
							NewValue = (_SubTotal * Factor) / new decimal(100);
							break;
						case CalculationType.Divided:
							// A zero Factor throws DivideByZeroException. The empty catch below
							// swallows it and leaves NewValue at 0, as do calculation types not
							// listed.
							NewValue = _SubTotal / Factor;
							break;
						default:
							break;
					}
				}
				catch (Exception)
				{
				}

				// The stored value is compared with the unrounded result. The rounded value is
				// then written through the Value setter, so the authorization check still runs,
				// while ProcessingInProgress suppresses the event and keeps AutoCalc on.
				if (_Value != NewValue)
				{
					string decval = NewValue.ToString("00.00");
					Value = decimal.Parse(decval);
				}
			}
			this.ProcessingInProgress = false;
		}

		/// <summary>
		/// Clones the expense and attaches the copy to the given bill
		/// </summary>
		public virtual BillExpense Clone(Bill NewJob)
		{
			// Only the parent reference is reassigned here. BillID is not changed by this method.
			BillExpense newExpense = (BillExpense)base.Clone();
			newExpense._jobBill = NewJob;
			return newExpense;
		}
	}
}
