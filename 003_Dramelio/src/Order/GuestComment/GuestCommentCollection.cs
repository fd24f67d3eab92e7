/*
 * Loads guest comments from the database into a list that serializes to XML under a GuestComments
 * root. LoadAll clears the list, then adds one GuestComment per row read.
 */
using System;
using System.Xml.Serialization;
using Dramelio.Data.Tools;
using Dramelio.Common;
using Dramelio.Data;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common.SQLS;


namespace Dramelio.Order.GuestComment
{
    [Serializable]
    [XmlRoot("GuestComments")]
    public class GuestCommentCollection : GList<Dramelio.Order.GuestComment.GuestComment>
    {
        public void LoadAll()
        {
            string strSQL = null;
            strSQL = Sqls.GetIt(SQPE.GuestComment);
            // The filter is appended with "and", so it extends the base query's condition. Only
            // rows with Status 0 are kept, ordered by SortOrder.
            strSQL += " and  GuestComments.Status = 0";
            strSQL += " Order By SortOrder";

            this.Clear();

            using (IDataReader reader = DbTools.ExecuteReader(strSQL, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    Dramelio.Order.GuestComment.GuestComment Cl1 = new Dramelio.Order.GuestComment.GuestComment();
                    Cl1.Fill(reader, false);
                    this.Add(Cl1);
                }
            }
        }
    }
}
