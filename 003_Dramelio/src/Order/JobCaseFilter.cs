using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Order
{
    /// <summary>
    /// The conditions of a case search (JobCaseSearchParms) as the case data sources take them.
    /// </summary>
    public class JobCaseFilter : JobCaseSearchParms
    {
        /// <summary>
        /// The IDs of the cases that meet the conditions, in ID order or by sortExpression.
        /// </summary>
        internal ArrayList GetIDs(string sortExpression)
        {
            ArrayList parms = new ArrayList();
            string sql = GetSQL(ref parms) + " Order By " + (string.IsNullOrEmpty(sortExpression) ? "Cases.ID" : sortExpression);
            ArrayList ids = new ArrayList();
            using (IDataReader reader = DbTools.ExecuteReader(sql, (IDataParameter[])parms.ToArray(typeof(SqlParameter)), DataCon.ConnectionString))
                while (reader.Read())
                    ids.Add(reader.GetInt32(0));
            return ids;
        }

        /// <summary>
        /// How many cases meet the conditions.
        /// </summary>
        public int Count()
        {
            return GetIDs("").Count;
        }
    }
}
