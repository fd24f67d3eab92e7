using System;
using System.Data;
using Dramelio.Data;
using Dramelio.Data.Extensions;

namespace Dramelio.Common
{
    /// <summary>
    /// Provides basic utility methods to handle data access between assemblies.
    /// </summary>
    public class APIBridge
    {
        /// <summary>
        /// Gets the actual DataCon (DataConnection) instance
        /// </summary>
        /// <param name="obj"></param>
        /// <returns></returns>
        public static DataCon GetDBHandler(GaBase obj)
        {
            return obj.DataHandler;
        }
        /// <summary>
        /// Sets the DataHandler object within the destination Object.
        /// <para>This method is required when accessing an Object's protected members from 
        /// a different assemble, such as a BLL.</para>
        /// </summary>
        /// <param name="dcon"></param>
        public static void SetDBHandler(GaBase obj, DataCon dcon)
        {
            obj.DataHandler = dcon;
        }
        /// <summary>
        /// Provides a reusable method to determine if a valid connection already exists. 
        /// Mostly used for transaction purposes to create and maintain connections to any data source created.
        /// <para>Additionally, this method can intilaize a DataCon's command text and parameter values.</para>
        /// </summary>
        /// <param name="dcon">The DataCon instance to check or set the connection for.</param>
        /// <param name="conPassed">True if the DataCon instance passed already contains a valid connection.</param>
        /// <param name="sql">The SQL command to initialize the DataCon with.</param>
        /// <param name="parameters">Optional array of data parameters to accompany the SQL command</param>
        public static void CheckConnection(ref DataCon dcon, out bool conPassed, string sql = null, IDataParameter[] parameters = null)
        {
            // Computed before the null-coalesce below, so it tells callers whether the DataCon was
            // supplied or created here.
            conPassed = dcon != null;
            // A new DataCon uses the static DataCon.ConnectionString and reaches the caller
            // through the ref parameter.
            dcon = dcon ?? new DataCon(DataCon.ConnectionString);
            // Null or empty SQL leaves the existing CommandText in place.
            if (!string.IsNullOrEmpty(sql)) dcon.CommandText = sql;

            // A null array leaves the existing parameters untouched, while an empty array clears
            // them.
            if (parameters == null) return;

            // Clearing stops parameters from an earlier command from carrying over. Only the name
            // and value of each item are copied, not its type or direction.
            dcon.Parameters.Clear();
            foreach (var item in parameters)
                dcon.Parameters.AddWithValue(item.ParameterName, item.Value);
        }
        /// <summary>
        /// Sets common properties  such SQL command and data parameters in a DataCon instance.
        /// </summary>
        /// <param name="sender">The DataCon instance to attach properties to.</param>
        /// <param name="sql">The SQL command to initialize the DataCon with.</param>
        /// <param name="parameters">Optional array of data parameters to accompany the SQL command</param>
        public static void AttachParms(ref DataCon sender, string sql, IDataParameter[] parameters)
        {
            // Same rules as CheckConnection, but sender must already be non-null.
            if (!string.IsNullOrEmpty(sql)) sender.CommandText = sql;
            if (parameters == null) return;

            sender.Parameters.Clear();
            foreach (var item in parameters)
                sender.Parameters.AddWithValue(item.ParameterName, item.Value);
        }
    }
}
