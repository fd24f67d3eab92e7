/*
 * Extends the generic dictionary with database transaction bookkeeping for derived classes.
 * BeginDbTxn either adopts a caller's connection, marking it shared, or creates and opens its own.
 * CommitDbTxn and RollBackDbTxn then act on that connection, and EndDbTxn releases an owned
 * connection and clears the busy flag. Each call after BeginDbTxn first checks that a transaction
 * is in progress.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
namespace Dramelio.Data.Common
{
    public class GDictonary<K, V> : Dictionary<K, V>
    {
        /// <summary>
        /// 当前的数据库连接
        /// </summary>
        protected DataCon CurrentConnection;

        /// <summary>
        /// 事务的数据库连接
        /// </summary>
        DataCon DbTxnConnection; 

        /// <summary>
        /// 标志，是否在数据库事务处中
        /// </summary>
        bool IsBusyInDbTxn; 

        /// <summary>
        /// 连接是否是共享的
        /// </summary>
        bool savingConIsShard = false;

        /// <summary>
        /// 开始数据库事务
        /// </summary>
        protected internal void BeginDbTxn(ref DataCon dcn)
        {
            BeginDbTxn(ref dcn, IsolationLevel.ReadCommitted);
        }

        /// <summary>
        /// 开始数据库事务
        /// </summary>
        protected internal void BeginDbTxn(ref DataCon dcn, IsolationLevel isoLVL)
        {
            IsBusyInDbTxn = true;

            // A null dcn makes this class own the connection; because dcn is passed by ref, the
            // caller also receives the new connection.
            if (dcn == null)
            {
                dcn = new DataCon();
                dcn.Open(isoLVL);
                savingConIsShard = false;
            }
            else
            {
                // A connection passed in belongs to the caller, so committing and closing it are
                // left to the caller.
                savingConIsShard = true;
            }

            DbTxnConnection = dcn;
            CurrentConnection = dcn;
        }

        /// <summary>
        /// 回滚事务
        /// </summary>
        protected internal void RollBackDbTxn(Exception ex)
        {
            // Rollback runs even on a shared connection and then ends the transaction itself, so
            // no separate EndDbTxn call is needed afterwards.
            CheckDbTxnBusy(ex);

            if (DbTxnConnection != null)
                DbTxnConnection.RollBack();


            EndDbTxn();
        }

        /// <summary>
        /// 结束数据库事务
        /// </summary>
        protected internal void EndDbTxn()
        {
            CheckDbTxnBusy();
            // Only an owned connection is closed, disposed and cleared; a shared one keeps its
            // references so the caller can go on using it.
            if (savingConIsShard == false)
            {
                DbTxnConnection.Close();
                DbTxnConnection.Dispose();
                DbTxnConnection = null;
                CurrentConnection = null;
            }

            IsBusyInDbTxn = false;
        }
                
        /// <summary>
        /// 提交数据库事务
        /// </summary>
        protected internal void CommitDbTxn()
        {
            CheckDbTxnBusy();

            
            // Commit does not end the transaction, so callers still call EndDbTxn afterwards.
            if (DbTxnConnection != null && savingConIsShard == false)
                DbTxnConnection.Commit();
        }

        private void CheckDbTxnBusy()
        {
            CheckDbTxnBusy(null);
        }

        private void CheckDbTxnBusy(Exception ex)
        {
            string err = "";

            if (IsBusyInDbTxn == false)
                err = "Invalid call,while there is no db transaction in progress";

            // This check runs after the busy check, so when both fail, the connection message is
            // the one thrown.
            if (DbTxnConnection == null)
                err = "Invalid call,while there is connection is null";

            if (err != "")
            {
                if (ex != null)
                {
                    // The original exception's message is put in front, and that exception is kept
                    // as the inner exception.
                    err = ex.Message + err;
                    throw new GADataAccessException(err,ex);
                }
                else
                {
                    throw new GADataAccessException(err);
                }
            }
        }

    }
}
