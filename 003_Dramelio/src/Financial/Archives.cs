/*
 * Loads the archive records whose CreateDate falls in a date range into this binding list,
 * replacing what it held before. Each reader row becomes one Archive, filled from that row and
 * added to the list.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Common;
using Dramelio.Common.SQLS;

using Dramelio.Exceptions;
using Dramelio.Interfaces;
using Dramelio.Data.Tools;
using Dramelio.Data;


namespace Dramelio.Financial
{
    [Serializable]
    public class Archives : GBindingList<IArchive>
    {
        #region Public Methods
        public void Load(DateTime FromDate, DateTime ToDate)
        {
            base.Clear();

            // The stored base query is extended with an "and" clause, so it must already end in a
            // where condition. Between includes both FromDate and ToDate.
            string sql = Sqls.GetIt(SQPE.ArchivesBaseLoad) + " and  CreateDate Between @FstDate and @endDate ";

            using (IDataReader rdr = DbTools.ExecuteReader(sql, new SqlParameter[]
                {
                    new SqlParameter("FstDate",FromDate),
                    new SqlParameter("EndDate",ToDate)
                    
                }, DataCon.ConnectionString))
            {
                while (rdr.Read())
                {
                    Archive arch=new Archive();
                    arch.Fill(rdr, false);
                    base.Add(arch);
                }
            }
        }

        #endregion
    }
}
