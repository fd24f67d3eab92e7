/*
 * Base for synchronizable list objects that writes chosen columns of the matching Accounts row.
 * UpdateAccountInfo uses each parameter name as both column and placeholder, binds the parameters
 * to the given DataCon, and targets the account reached by casting this to IBaseAccount.
 */
using System;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Data.Common;
using System.Xml.Serialization;
using Dramelio.Interfaces;
using System.Data.SqlClient;
namespace Dramelio.Sync
{
    [Serializable]
    [XmlRoot("SyncListBase")]
    public abstract class SyncListBASE : TORVARABase, IQBListObject
    {
        /// <summary>
        /// The cast throws InvalidCastException for any subclass that does not implement
        /// IBaseAccount.
        /// </summary>
        IBaseAccount This
        {
            get
            {
                return (IBaseAccount)this;
            }
        }
        protected internal virtual void UpdateAccountInfo(SqlParameter[] Fields, DataCon dcon)
        {
            string sql = "Update Accounts Set ";
            // An empty array returns before the connection is touched, leaving its parameters and
            // command text as they were.
            if (Fields.Length == 0)
            {
                return;
            }
            dcon.Parameters.Clear();

            foreach (SqlParameter par in Fields)
            {
                sql += par.ParameterName + " =@" + par.ParameterName;
                sql += ",";
                dcon.Parameters.Add(par);
            }
            // Removes the trailing comma. Example: fields Name and Balance give "Update Accounts
            // Set Name =@Name,Balance =@Balance where AccountID=7".
            if (sql.EndsWith(","))
            {
                sql = sql.Substring(0, sql.Length - 1);
            }
            sql += " where AccountID=" + This.Account.AccountID;
            dcon.CommandText = sql;
            dcon.ExecuteNonQuery();

        }
    }




}
