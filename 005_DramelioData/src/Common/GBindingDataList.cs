using System;
using System.ComponentModel;
using System.Data;
using Dramelio.Data;

namespace Dramelio.Data.Common
{/// <summary>
    /// Provides the basic functionality to connect and work with any business object list.
    /// </summary>
  [Serializable]
	public class GBindingDataList<T> : System.ComponentModel.BindingList<T>
	{
        /// <summary>
        /// Contains the internal instance of the DataHandler Object.
        /// </summary>
    protected DataCon CurrentConnection;

		private DataCon DbTxnConnection;
		private bool IsBusyInDbTxn;
		private bool savingConIsShard;

		public GBindingDataList() { }

		public GBindingDataList(System.Collections.Generic.IList<T> list) : base(list) { }

		/// <summary>
		/// Explicit transaction in the current scope.
		/// </summary>
		/// <param name="dcn">The DataCon connect object to use as current context</param>
		protected internal void  BeginDbTxn(ref DataCon dcn)
		{BeginDbTxn(ref dcn, IsolationLevel.ReadCommitted); }


		/// <summary>
		/// Explicit transaction in the current scope.
		/// </summary>
		/// <param name="isoLVL">Specific isolation level to use</param>
		/// <param name="dcn">The DataCon connect object to use as current context</param>
		protected internal void   BeginDbTxn(ref DataCon dcn,IsolationLevel isoLVL)
		{
			IsBusyInDbTxn = true;
			// A null dcn makes this list create, open and own the connection, and the caller gets
			// it back via ref. A passed connection is treated as shared, and its owner commits and
			// closes it.
			if (dcn == null)
			{
				dcn = new DataCon();
				dcn.Open(isoLVL);
			}
			else
				savingConIsShard = true;

			DbTxnConnection = dcn;
			CurrentConnection = dcn;
		}
		/// <summary>
		/// Rolls a transaction back explicitly.
		/// </summary>
		/// <param name="ex">The exception to encapsulate with a GADataAccessException if thrown</param>
		protected internal void RollBackDbTxn(Exception ex)
		{
			// Throws GADataAccessException wrapping ex when no transaction is active, before any
			// rollback is tried.
			CheckDbTxnBusy(ex);
			if(DbTxnConnection!=null)
				DbTxnConnection.RollBack();
			EndDbTxn();
		}
		/// <summary>
		/// Release the connection in whatever scope it exists in.
		/// </summary>
		protected internal void EndDbTxn()
		{
			CheckDbTxnBusy();
			// Only an owned connection is closed and disposed; a shared one stays open and stays
			// referenced.
			if(!savingConIsShard)
			{
				DbTxnConnection.Close();
				DbTxnConnection.Dispose();
				DbTxnConnection = null;
				CurrentConnection = null;
			}
			IsBusyInDbTxn = false;
			savingConIsShard = false;
		}
		/// <summary>
		/// Commits the current transaction.
		/// </summary>
		protected internal void CommitDbTxn()
		{
			// Commit does not end the transaction, so EndDbTxn must still follow. On a shared
			// connection this does nothing.
			CheckDbTxnBusy();
			if(DbTxnConnection!=null)
				if(!savingConIsShard)
					DbTxnConnection.Commit();
		}
		private void CheckDbTxnBusy()
		{CheckDbTxnBusy(null);}

		private void CheckDbTxnBusy(Exception ex)
		{
			string strMsg="";
			if(!IsBusyInDbTxn)
				strMsg="Invalid call  ,while there is no db transaction in progress";

			// Checked after the busy flag, so this message wins when both checks fail.
			if(DbTxnConnection==null)
				strMsg="Invalid call   ,while there is connection is null";
			
			if(strMsg!="")
			{
				if(ex!=null) throw new GADataAccessException(strMsg,ex);
				throw new GADataAccessException(strMsg);
			}
		}
}
}
