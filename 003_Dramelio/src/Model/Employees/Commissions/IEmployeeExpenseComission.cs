/*
 * Contract for employee commission rules, with enums for the rule's scope and factor kind. A rule
 * has a factor, validity dates, and links to an expense type, a payment option and an item.
 */
using Dramelio.Data;
using Dramelio.Model.Employees.Commissions;
using Dramelio.Order.Expenses;
using System;
using System.Data;

namespace Dramelio.Model.Employees.Commissions
{
    public enum ComissionType
    {
        TotalOrders = 0,
        HisOrders =1
    }

    /// <summary>
    /// Percentage is 0, so an uninitialised field reads as Percentage.
    /// </summary>
    public enum ComissionFactorType
    {
        Percentage =0,
        Fixed =1
    }

   public interface IEmployeeComission
    {
        int ComissionID { get; set; }
        int EmployeeID { get; set; }
        decimal Factor { get; set; }
        ComissionFactorType FactorType { get; set; }
        int ExpenseTypeID { get; set; }
        int PaymentOptionID { get; set; }
        int ItemID { get; set; }
        DateTime FromDate { get; set; }
        DateTime ToDate { get; set; }
        ComissionType Type { get; set; }
        string Description { get; set; }
        Common.ObjectStatus Status { get; set; }
        int TimeDateRange { get; set; }
        /// <summary>
        /// There is one GetComission overload per source, a case expense or a case payment, and
        /// each takes the employee's orders subtotal.
        /// </summary>
        decimal GetComission(CaseExpense Ce, decimal EmployeeOrdersSubTotal);
        decimal GetComission(Payments.CasePayment Ce, decimal EmployeeOrdersSubTotal);
        int Save();
        int Save(DataCon Dcon);
        void Delete();
        void Fill(IDataReader reader);
        
        
    }
}
