/*
 * Static entry points for counting, searching and loading job cases, with the search overloads
 * marked as select methods for data-bound controls. Each short Search overload forwards to the
 * four-argument overload, using 0 for the row limit and start index and an empty sort expression
 * when those are not given.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.ComponentModel;

using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Data.Search;
using Dramelio.Order;
using Dramelio.Clients;

namespace Dramelio.Order
{
    public sealed partial class JobCaseDataSource
    {

        public static int Count(JobCaseFilter filter)
        {
            // The filter does its own counting, so a null filter throws here.
            return filter.Count();
        }

        [DataObjectMethod(DataObjectMethodType.Select)]
        public static JobCaseCollection Search(JobCaseFilter filter)
        {
            return Search(filter, 0, 0, "");
        }

        [DataObjectMethod(DataObjectMethodType.Select)]
        public static JobCaseCollection Search(JobCaseFilter filter, string sortExpression)
        {
            return Search(filter, 0, 0, sortExpression);
        }
        [DataObjectMethod(DataObjectMethodType.Select)]
        public static JobCaseCollection Search(JobCaseFilter filter, int maximumRows, int startRowIndex)
        {
            return Search(filter, maximumRows, startRowIndex, "");
        }

        public static JobCase LoadForCode(string p)
        {
            // A null code is sent as DBNull, and `code=NULL` matches no bill row in SQL.
            IDataParameter[] parameters = new IDataParameter[] { new SqlParameter("@code", (object)p ?? DBNull.Value) };
            // Takes the first row's caseid.
            int caseId = AConv.ToInt(DbTools.ExecuteScaller("select caseid from bills where code=@code",
                                                  parameters, DataCon.ConnectionString));
            return Load(caseId);
        }

        /// <summary>
        /// The connection is optional and is passed through to the JobCase constructor as given,
        /// null included.
        /// </summary>
        public static JobCase Load(int id, DataCon dcon = null)
        {
            return new JobCase(id, true,dcon);
        }
    }
}
