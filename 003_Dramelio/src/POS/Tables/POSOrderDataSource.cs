/*
 * Gives data-bound controls static entry points for counting, searching and loading orders. The
 * shorter Search overloads pass 0 maximum rows, start index 0 and an empty sort to the
 * four-argument Search, while Load and LoadForCode read single cases by ID or by bill code.
 */
namespace Dramelio.POS.Tables
{
    using Dramelio.Data;
    using Dramelio.Data.Attributes;
    using Dramelio.Data.Search;
    using Dramelio.Data.Tools;
    using Dramelio.Order;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Data;
    using System.Data.SqlClient;

    public sealed partial class POSOrderDataSource
    {
        public static int Count(JobCaseFilter filter)
        {
            return filter.Count();
        }

        [DataObjectMethod(DataObjectMethodType.Select)]
        public static List<IPOSOrder> Search(JobCaseFilter filter)
        {
            return Search(filter, 0, 0, "");
        }

        [DataObjectMethod(DataObjectMethodType.Select)]
        public static List<IPOSOrder> Search(JobCaseFilter filter, string sortExpression)
        {
            return Search(filter, 0, 0, sortExpression);
        }

        [DataObjectMethod(DataObjectMethodType.Select)]
        public static List<IPOSOrder> Search(JobCaseFilter filter, int maximumRows, int startRowIndex)
        {
            return Search(filter, maximumRows, startRowIndex, "");
        }

        public static JobCase LoadForCode(string p)
        {
            // The code goes in as a parameter, with a null code sent as DBNull; the matched case
            // ID goes to JobCaseDataSource.Load, which returns a plain JobCase.
            int id = AConv.ToInt(DbTools.ExecuteScaller("select caseid from bills where code=@code", new IDataParameter[] { new SqlParameter("@code", (object)p ?? DBNull.Value) }, DataCon.ConnectionString));
            return JobCaseDataSource.Load(id);
        }

        public static POSOrder Load(int id, DataCon dcon = null)
        {
            // Passing true makes the constructor fetch the order at once; a null connection is
            // handed to the base as given.
            POSOrder order = new POSOrder(id, true, dcon);
            return order;
        }
    }
}
