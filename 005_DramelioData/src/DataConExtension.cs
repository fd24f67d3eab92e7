using Dramelio.Common;
using System.Data;

namespace Dramelio.Data
{
    /// <summary>
    /// DataCon Extension methods. By enabling Fluent effect
    /// Encouraging write less more enjoy flow code
    /// </summary>
    public static class DataConExtension
    {
        /// <summary>
        /// Fill data into a data table 
        /// </summary>
        /// <param name="sender">DataCon</param>
        /// <param name="dt">Data Table after filled</param>
        /// <param name="SQL">select SQL statement</param>
        /// <returns>filled Data Table</returns>
        public static DataTable Fill(this DataCon sender, ref DataTable dt, string SQL)
        {
            return sender.Fill(ref dt, SQL, null);
        }
        public static void RollBack(this DataCon sender,bool conPassed)
        {
            if (sender == null) return;
            if (!conPassed)sender.RollBack();
        }
        public static void Dispose(this DataCon sender, bool conPassed)
        {
            if (sender == null) return;
            if (!conPassed) sender.Dispose();
        }
        public static void Commit(this DataCon sender, bool conPassed)
        {
            if (sender == null) return;
            if (!conPassed) sender.Commit();
        }
        public static void Close(this DataCon sender, bool conPassed)
        {
            if (sender == null) return;
            if (!conPassed) sender.Close();
        }
        /// <summary>
        /// DataCon SQLCommand ExecuteNonQuery
        /// </summary>
        /// <param name="sender">DataCon</param>
        /// <param name="SQL">command sql</param>
        /// <returns>affected records</returns>
        public static int ExecuteNonQuery(this DataCon sender, string SQL)
        {
            sender.CommandText = SQL;
            return sender.ExecuteNonQuery();
        }
        public static IDataReader ExecuteReader(this DataCon sender, string SQL)
        {
           sender.CommandText = SQL;
           return sender.ExecuteReader();
        }
        public static IDataReader ExecuteReader(this DataCon sender, string SQL,IDataParameter[] parms)
        {
            APIBridge.AttachParms(ref sender, SQL, parms);
            return sender.ExecuteReader();
        }
        public static object ExecuteScalar(this DataCon sender, string SQL)
        {
            sender.CommandText = SQL;
            return sender.ExecuteScalar();
        }
        public static object ExecuteScalar(this DataCon sender, string SQL,IDataParameter[] parms)
        {
            APIBridge.AttachParms(ref sender, SQL, parms);
            return sender.ExecuteScalar();
        }
    }
}
