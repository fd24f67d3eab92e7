/*
 * Contract for a job case. It covers totals and attached collections (items, payments, invoices,
 * notes, expenses and more), scheduling and client fields, and lifecycle actions such as save,
 * delete, billing, reopening and status change.
 */
using Dramelio.Common;
using Dramelio.Invoices;
using Dramelio.Order;
using Dramelio.Order.Expenses;
using Dramelio.Order.FilesObjects;
using Dramelio.Order.GuestComment;
using Dramelio.Order.OrderItems;
using Dramelio.Payments;
using Dramelio.Clients;
using Dramelio.UserDefinedFields;
using System;
using System.Collections.Generic;

namespace Dramelio.Interfaces
{
    public interface IJobCase
    {
        /// <summary>
        /// Type, the totals, Status, CompanyID and DisplayID have no setter here, and the
        /// collection properties are get-only too.
        /// </summary>
        string Type { get; }
        decimal SubTotal { get; }
        decimal NetTotal { get; }

        JobCaseFiles Files { get; }
        CasePaymentCollection AppliedPayments { get; }
        InvoiceCollection Invoices { get; }
        CaseNoteCollection Notes { get; }
        CaseGuestCommentCollection GuestComments { get; }
        CaseEmployees Employees { get; }
        AddressBook CandiateInfo { get; }
        CaseUDFCollection Attributes { get; }
        ClientUser ClientContact { get; }
        Client Client { get; }
        CaseItemCollection Items { get; }
        CaseCommissions Commissions { get; }
        CaseExpenseCollection Expenses { get; }

        DateTime TimeIn { get; set; }
        DateTime CloseDate { get; set; }
        string PersonReference { get; set; }
        int PriceListID { get; set; }
        int GuestCount { get; set; }
        bool Paid { get; set; }
        bool Selected { get; set; }
        CaseMailTo Mailto { get; set; }
        CaseSource Source { get; set; }
        CaseStatus Status { get; }
        
        int TableID { get; set; }      
        int ClientID { get; set; }
        int LockedByID { get; set; }
        string ClientName { get; set; }
        string ClientContactName { get; set; }
        int ID { get;set; }
        int CompanyID { get; }
        int DisplayID { get;}
        DateTime OpenDate { get; set; }
        DateTime DueDate { get; set; }
        int CreatorID { get; set; }
        int ArchiveID { get; set; }
        string PersonName { get; set; }
        int ClientContactID { get; set; }
        bool Exported { get; set; }
        string CancelReason { get; set; }

        /// <summary>
        /// Silent defaults to false. As a C# default argument, this value is compiled into each
        /// call site, so changing it requires callers to be rebuilt.
        /// </summary>
        bool Delete(bool Silent = false);
        bool Save();
        void ClearPayments(int invoiceID);
       
        /// <summary>
        /// Status has no setter here, so status changes made through this interface go through
        /// SetStatus. CancelReason defaults to an empty string and dcn to null.
        /// </summary>
        bool SetStatus(CaseStatus Stat, string CancelReason = "", Data.DataCon dcn = null);
        void Print(string PrinterPath,IDictionary<string,object> ExPrintFields);
        /// <summary>
        /// BillCase and CheckCharges each come in two forms: one that takes a DataCon and one that
        /// does not.
        /// </summary>
        Invoice BillCase();
        Invoice BillCase(Data.DataCon DbHandler);
        void BillCaseClose();
        void Reopen();
        void CheckCharges();
        void CheckCharges(Data.DataCon dcon);

        bool IsLocked();
    }   
}
