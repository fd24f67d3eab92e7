/*
 * Creates connections, commands and parameters for whichever provider the shared static
 * ProviderType names, so callers work through IDbConnection, IDbCommand and IDataParameter. All
 * three factories read that one setting, which defaults to SQL Server types.
 */
using System.Data;
using System.Data.OleDb;
using System.Data.SqlClient;

namespace Dramelio.Data.Tools
{
    public class DBLayer
    {
        public enum   DbProviderType    {   SQL,OLEDb,Oracle,Unspesified }
        /// <summary>
        /// Every caller shares this setting, so set it before creating objects, because a
        /// connection and the commands for it must come from the same setting.
        /// </summary>
        public static DbProviderType ProviderType = DbProviderType.SQL;

        public static IDbConnection GetConnection(string connectionString)
        {
            switch (ProviderType)
            {
                case DbProviderType.SQL : return new SqlConnection(connectionString);
                case DbProviderType.OLEDb: return new OleDbConnection(connectionString);
                // Oracle, Unspesified and any other value return null, so callers get no
                // connection for them.
                case DbProviderType.Oracle: return null ;
                case DbProviderType.Unspesified: return null;
                default: return null;
            }           
        }
        public static IDbCommand GetCommand(string commandText, IDbConnection con)
        {
            switch (ProviderType)
            {
                // The connection is cast to the provider's concrete type, so a connection made
                // under a different setting throws InvalidCastException, and a null connection
                // gives a command with no connection.
                case DbProviderType.SQL: return (con != null) ? new SqlCommand(commandText, (SqlConnection)con) : new SqlCommand(commandText);
                case DbProviderType.OLEDb: return (con != null) ? new OleDbCommand(commandText, (OleDbConnection)con) : new OleDbCommand(commandText);
                case DbProviderType.Oracle: return null;
                case DbProviderType.Unspesified: return null;
                default: return null;
            }
        }
        public static IDataParameter GetParameter(string ParameterName, object Value)
        {
            switch (ProviderType)
            {
                case DbProviderType.SQL: return new SqlParameter(ParameterName, Value);
                case DbProviderType.OLEDb: return new OleDbParameter(ParameterName, Value);
                case DbProviderType.Oracle: return null;
                case DbProviderType.Unspesified: return null;
                default: return null;
            }  
        }
        
    }
}
