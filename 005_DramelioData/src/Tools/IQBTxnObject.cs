/*
 * Declares an object with a transaction ID, sync date and sync status, marked through a data
 * connection.
 */
using System;
using System.Data.SqlClient;

namespace Dramelio.Data.Tools
{
    public interface IQBTxnObject
    {
        string TxnID { get; set; }
        DateTime SyncDate { get; set; }
        SyncStatus SyncStatus { get; set; }
      
        void MarkSync(DataCon dcon, bool Synced);
    }
}
