/*
 * Computes per-employee statistics (salary and commission totals, latest case date, guest count,
 * sold-item quantity and order value) plus this employee's share of the all-employee totals as
 * percentages. Each property runs one scalar SQL query through GetObjValue the first time it is
 * read, filtered by the inherited ID, and caches the result in a field. A field value of -1, or
 * DateTime.MinValue for the date, marks it as not yet loaded. The percentage properties read their
 * own count property first and then query the matching grand total, so each percentage needs two
 * queries on first use. A database NULL comes back as null, and the count properties turn it into
 * 0.
 */
using System;
using Dramelio.Data;
using Dramelio.Data.Extensions;
using Dramelio.Data.Tools;
namespace Dramelio.Model.Employees
{
    public class EmployeeAnalyzer : Employee
    {
        #region Fields
        DateTime _EndDate;

        DateTime _LastJobDate;
        /// <summary>
        /// -1 is the not-yet-loaded marker shared by every cached numeric field here; a loaded
        /// value that happens to equal -1 is queried again on each read.
        /// </summary>
        int _AllGuestCount = -1;
        int _AllQty = -1;
        int _GuestCount = -1;
        decimal _GuestCountPrecentage = -1;
        decimal _HisOrdersValue = -1;
        decimal _OrderValues = -1;
        decimal _OrdersValuePrecentage = -1;
        int _Qty = -1;
        decimal _QtyPrecentage = -1;
        decimal _SalarySum = -1;
        DateTime _StartDate;
        decimal _allOrdersValue = -1;
        decimal _comissions = -1;
        #endregion
        #region Constructors
        public EmployeeAnalyzer()
        {
        }
        /// <summary>
        /// Passes the ID and true to the base Employee constructor; that ID is what the
        /// employee-specific queries in GetObjValue filter on.
        /// </summary>
        public EmployeeAnalyzer(int EmployeeID)
            : base(EmployeeID, true)
        {
        }

        #endregion
        #region Properties
        public virtual decimal SalarySum
        {
            get
            {
                if (_SalarySum == -1)
                {
                    _SalarySum = GetObjValue(analItemType.SalarySum).ToDecimal();
                }
                return _SalarySum;
            }
        }
        public virtual decimal Comissions
        {
            get
            {
                if (_comissions == -1)
                {
                    _comissions = GetObjValue(analItemType.CommissionSum).ToDecimal();
                }
                return _comissions;
            }
        }

        public virtual DateTime LastJobDate
        {
            get
            {
                // MinValue serves both as the unloaded marker and as the no-data result, so an
                // employee with no matching cases re-runs the query on every read.
                if (_LastJobDate == DateTime.MinValue)
                {
                    object value = GetObjValue(analItemType.LastJobDate);
                    _LastJobDate = value == null ? DateTime.MinValue : value.ToDateTime();
                }
                return _LastJobDate;
            }
        }
        public virtual int GuestCount
        {
            get
            {
                if (_GuestCount == -1)
                {
                    object value = GetObjValue(analItemType.GuestCount);
                    _GuestCount = value == null ? 0 : value.ToInt();
                }
                return _GuestCount;
            }
        }
        public virtual decimal GuestCountPrecentage
        {
            get
            {
                if (_GuestCountPrecentage == -1)
                {
                    // The total comes from the CasesUdfs rows titled GuestCount, while GuestCount
                    // sums Cases.GuestCount for the cases this employee created.
                    object value = GetObjValue(analItemType.GuestCountSum);
                    _AllGuestCount = value == null ? 0 : value.ToInt();
                    try
                    {
                        // Example: 30 guests out of a total of 120 gives 30 / 120 * 100 = 25. A
                        // zero total makes decimal division throw DivideByZeroException, which the
                        // catch swallows, so the field stays -1, the getter returns -1 and the
                        // query is retried on the next read.
                        _GuestCountPrecentage = (decimal)GuestCount / _AllGuestCount * 100;
                        _GuestCountPrecentage = AConv.ToDecimal(_GuestCountPrecentage, 2);
                    }
                    catch (Exception)
                    {
                    }

                }

                return _GuestCountPrecentage;
            }
        }
        public virtual int OrderCount
        {
            get
            {
                if (_Qty == -1)
                {
                    object value = GetObjValue(analItemType.HisOrderCount);
                    _Qty = value == null ? 0 : value.ToInt();
                }
                return _Qty;
            }
        }
        public virtual decimal OrdersCountPrecentage
        {
            get
            {
                if (_QtyPrecentage == -1)
                {
                    object value = GetObjValue(analItemType.OrderCountSum);
                    _AllQty = value == null ? 0 : value.ToInt();
                    try
                    {
                        // Both counts include only items with price above 0 and Sold status; the
                        // employee's count adds the CreatorID filter. A zero total behaves as in
                        // GuestCountPrecentage and yields -1.
                        _QtyPrecentage = (decimal)OrderCount / _AllQty * 100;
                        _QtyPrecentage = _QtyPrecentage.ToDecimal(2);
                    }
                    catch (Exception)
                    {
                    }

                }

                return _QtyPrecentage;
            }
        }
        public virtual decimal OrdersValue
        {
            get
            {
                if (_OrderValues == -1)
                {
                    object value = GetObjValue(analItemType.HisOrderValue);
                    _OrderValues = value == null ? 0 : value.ToDecimal();
                }
                return _OrderValues;
            }
        }
        public virtual decimal OrdersValuePrecentage
        {
            get
            {
                if (_OrdersValuePrecentage == -1)
                {
                    object value = GetObjValue(analItemType.OrdersValueSum);
                    _allOrdersValue = value == null ? 0 : value.ToDecimal();
                    try
                    {
                        // Order values sum Price over CaseItems with no status or price filter, so
                        // this share can differ from OrdersCountPrecentage for the same employee.
                        _OrdersValuePrecentage = (OrdersValue / _allOrdersValue) * 100;
                        _OrdersValuePrecentage = _OrdersValuePrecentage.ToDecimal(2);
                    }
                    catch (Exception)
                    {
                    }

                }

                return _OrdersValuePrecentage;
            }
        }
        #endregion
        #region Methods
        /// <summary>
        /// One member per statistic; each member selects one SQL branch in GetObjValue.
        /// </summary>
        enum analItemType
        {
            LastJobDate,
            GuestCount,
            GuestCountSum,
            HisOrderCount,
            OrderCountSum,
            HisOrderValue,
            OrdersValueSum,
            CommissionSum,
            SalarySum
        }
        /// <summary>
        /// Builds the query for the requested statistic and executes it as a scalar against
        /// DataCon.ConnectionString. It returns null both for a missing result and for DBNull,
        /// which SUM produces when no rows match.
        /// </summary>
        object GetObjValue(analItemType type)
        {
            object result = null;
            string sql = null;
            switch (type)
            {
                case analItemType.LastJobDate:
                    // Matches cases the employee created or is linked to through CasesUsers,
                    // sorted newest first so the first row holds the latest OpenDate.
                    sql =
                        @"Select OpenDate from Cases Inner Join CasesUsers CS on Cases.ID = Cs.CaseID where CreatorID = " +
                        ID +
                        " or UserID=" + ID + " Order By OpenDate Desc";
                    break;
                case analItemType.GuestCount:
                    sql = "select Sum(GuestCount) from Cases where CreatorID= " + ID;
                    break;
                case analItemType.GuestCountSum:
                    sql = "select Sum(Cast(Value as int)) from CasesUdfs where Title='GuestCount'  ";
                    break;
                case analItemType.HisOrderCount:
                    sql = "select Sum(qty) from caseItems   ";
                    sql += " where price >0 and ItemStatus = " + (int)ItemStatus.Sold + " and CreatorID = " + ID;
                    break;
                case analItemType.OrderCountSum:
                    sql = "select Sum(qty) from caseItems where price >0 and ItemStatus =  " + (int)ItemStatus.Sold;
                    break;
                case analItemType.HisOrderValue:
                    sql = "Select Sum(Price)  from CaseItems where CreatorID=" + ID;
                    break;
                case analItemType.OrdersValueSum:
                    sql = "Select Sum(Price)  from CaseItems ";
                    break;
                case analItemType.CommissionSum:
                    sql = "Select Sum(Value)  from CaseCommissions where EmployeeID=" + ID;
                    break;
                case analItemType.SalarySum:
                    sql = "Select Sum(SalaryValue)  from EmployeesTimeSheet where EmployeeID=" + ID;
                    break;
                default:

                    break;
            }

            result = DbTools.ExecuteScaller(sql, null, DataCon.ConnectionString);

            return result == null || AConv.IsDBNull(result) ? null : result;
        }

        #endregion
    }
}
