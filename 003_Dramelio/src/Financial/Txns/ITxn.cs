/*
 * Contract for one ledger line: an account posting with credit, debit, their equivalents at a
 * rate, and child lines.
 */
using System;

namespace Dramelio.Financial.Txns
{
    public interface ITxn
    {
        int TxnID { get; }
        int EntryID { get; set; }
        int ParentID { get; set; }
        int AccountID { get; set; }
        int CaseID { get; set; }
        string InvoiceCode { get; set; }
        DateTime TxnDate { get; set; }
        GADocumentType DocumentType { get; set; }
        decimal Credit { get; set; }
        decimal Debit { get; set; }
        decimal EquivCredit { get; set; }
        decimal EquivDebit { get; set; }
        decimal EquivRate { get; set; }
        int VariantID { get; set; }
        /// <summary>
        /// Balance, AccountName and Childrens have no setter, so callers of this interface can only
        /// read them.
        /// </summary>
        decimal Balance { get; }
        string AccountName { get; }
        TxnCollection Childrens { get; }
    }
}
