/*
 * Holds the guest comments of one job case, read from the database by the case's ID.
 */
using System;
using System.Linq;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Common;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Common.SQLS;

namespace Dramelio.Order.GuestComment
{
    [Serializable()]
    public class CaseGuestCommentCollection : GList<CaseGuestComment> 
    {

        #region Constructor
        private IJobCase _JobCase;
        public CaseGuestCommentCollection(IJobCase Job)
        {
            _JobCase = Job;
            // A case whose ID is not positive is treated as unsaved and starts empty, with no
            // query run.
            if (Job.ID > 0) Load(Job.ID);

        }
        #endregion



        public void  Load(int CaseID)
        {
            // Clearing first lets Load be called again to refresh the list instead of appending
            // duplicates.
            this.Clear();

            using (IDataReader Reader = DbTools.ExecuteReader("Select * from CaseGuestComment Where CaseID = " + CaseID, null, DataCon.ConnectionString))
            {
                while (Reader.Read())
                {
                    var Items = new CaseGuestComment();
                    Items.Fill(Reader, false);
                    this.Add(Items);

                }

            }

        }
    }
}
