/*
 * Adds a Load extension that empties a CancelReason collection and refills it with one item per
 * CancelationReasons row, ordered by ReasonName.
 */
using System.Collections.Generic;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Common
{
    public static class CancelReasonsExtension
    {
        public static void Load(this ICollection<CancelReason> sender)
        {
            // Because the collection is cleared first, a failing query leaves it empty rather than
            // holding old items.
            sender.Clear();
            string cmdText = "Select * from CancelationReasons Order By ReasonName";
            using (System.Data.IDataReader rdr = DbTools.ExecuteReader(cmdText, null, Dramelio.Data.DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                     CancelReason rsn = new CancelReason();
                    rsn.Fill(rdr);
                    sender.Add(rsn);
                }
            }
        }
    }
}
