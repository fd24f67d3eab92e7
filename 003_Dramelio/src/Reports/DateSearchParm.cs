using System;
using System.Data;
using System.Data.SqlClient;

namespace Dramelio.Reports
{
    /// <summary>
    /// A date range (or an archive) to search by. ToString gives the condition that follows a
    /// date column, ToSQlParmeters the parameters it names.
    /// </summary>
    public class DateSearchParm
    {
        public DateSearchParm(DateTime startDate, DateTime endDate, int archiveID)
        {
            StartDate = startDate;
            EndDate = endDate;
            ArchiveID = archiveID;
        }

        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }
        public int ArchiveID { get; set; }

        public override string ToString()
        {
            return " Between @StartDate And @EndDate ";
        }

        /// <summary>
        /// No parameters when no date is set (an archive search does not use them).
        /// </summary>
        public IDataParameter[] ToSQlParmeters()
        {
            if (StartDate == DateTime.MinValue && EndDate == DateTime.MinValue)
                return new IDataParameter[0];
            return new IDataParameter[] { new SqlParameter("StartDate", StartDate), new SqlParameter("EndDate", EndDate) };
        }
    }
}
