/*
 * Contract for a journal entry that groups transactions, plus an enum of entry states.
 */
using System;

namespace Dramelio.Financial.Txns
{
    public interface IJournalEntry
    {
        int EntryID { get; }
        int ParentID { get; set; }
        DateTime EntryDate { get; }
        decimal Value { get; }
        string CurrencyCode { get; set; }
        /// <summary>
        /// Value, EquivValue, EntryID and the creation fields have only getters. Through this
        /// interface a caller can change the rate, the links and Memo, but not the amounts.
        /// </summary>
        decimal EquivValue { get; }
        decimal EquivRate { get; set; }
        int ArchiveID { get; set; }
        int VendorBillID { get; set; }
        int PayrollPaymentID { get; set; }
        int CheckID { get; set; }
        string Memo { get; set; }

        TxnCollection Transactions { get; set; }
        int CreateBy { get; }
        DateTime CreateDate { get; }
        void ClearValues();
    }

    /// <summary>
    /// Implicit values: Open 0, Closed 1, Backed 2.
    /// </summary>
    public enum JournalEntryType
    {
        Open,
        Closed,
        Backed
    }
}
