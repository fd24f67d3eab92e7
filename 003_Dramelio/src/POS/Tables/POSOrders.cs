/*
 * Keeps POSOrder objects in a BindingList so bound controls see changes. Each loader runs a query
 * that yields only case IDs, then loads every order in full through POSOrderDataSource.Load, one
 * per row. The ID queries go through Sqls.GetIDRule, and the open-order loader reads CurrentCases
 * while the by-table loader reads Cases.
 */
namespace Dramelio.POS.Tables
{
    using Dramelio.Common.SQLS;
    using Dramelio.Data;
    using Dramelio.Data.Tools;
    using Dramelio.Order;
    using System.Collections;
    using System.ComponentModel;
    using System.Data;

    public class POSOrders : BindingList<POSOrder>
    {
        private static int _ApplyServiceChargeUDFID = -1;
        private static int _ApplyTaxesUDFID = -1;
        private static int _GuestCountUDFID = -1;

        /// <summary>
        /// Returns the TableID of the first order, or 0 when the list is empty.
        /// </summary>
        public object GetFirstTableID()
        {
            for (int i = 0; i <= base.Count - 1; i++)
            {
                return base[i].TableID;
            }
            return 0;
        }

        public static POSOrders GetNonArchivedOrders(CaseStatus Status)
        {
            POSOrders orders = new POSOrders();
            string commandText = "Select ID from CurrentCases where  " + Sqls.GetIDRule("CurrentCases.ID");
            // UnSpecified leaves out the status filter, so orders of every status come back.
            if (Status != CaseStatus.UnSpecified)
            {
                commandText = commandText + " And Status = " + AConv.ToInt(Status);
            }
            using (IDataReader reader = DbTools.ExecuteReader(commandText))
            {
                while (reader.Read())
                {
                    POSOrder item = POSOrderDataSource.Load(reader.GetInt32(0));
                    orders.Add(item);
                }
            }
            return orders;
        }

        public void LoadByTableID(int tableID)
        {
            // The list is cleared first, so it holds only the orders of the given table
            // afterwards.
            base.Clear();
            using (IDataReader reader = DbTools.ExecuteReader("Select ID from Cases where   " + Sqls.GetIDRule("Cases.ID") + " and TableID=" + tableID))
            {
                while (reader.Read())
                {
                    POSOrder item = POSOrderDataSource.Load(reader.GetInt32(0));
                    base.Add(item);
                }
            }
        }

        public static POSOrders Search(JobCaseSearchParms SearchMe)
        {
            System.Collections.ArrayList commandParameters = new System.Collections.ArrayList();
            // GetSQL fills commandParameters by reference, and each of them must be a SqlParameter
            // for the ToArray conversion to succeed.
            string sQL = SearchMe.GetSQL(ref commandParameters);
            POSOrders orders = new POSOrders();
            using (IDataReader reader = DbTools.ExecuteReader(sQL, (IDataParameter[]) commandParameters.ToArray(typeof(System.Data.SqlClient.SqlParameter))))
            {
                while (reader.Read())
                {
                    POSOrder item = POSOrderDataSource.Load(reader.GetInt32(0));
                    orders.Add(item);
                }
            }
            return orders;
        }
    }
}
