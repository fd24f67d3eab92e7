using System;
using System.Collections.Generic;
using Dramelio.Data;

namespace Dramelio.Order
{
    /// <summary>
    /// A list of cases (an archive's, a client's, a search's).
    /// </summary>
    [Serializable]
    public class JobCaseCollection : List<JobCase>
    {
        /// <summary>
        /// Bills the lines of every case not billed yet (on dcon when given), so the cases print
        /// with all their lines.
        /// </summary>
        public void PrintUnbilled(DataCon dcon)
        {
            foreach (JobCase jobCase in this)
                jobCase.BillCase(dcon);
        }
    }
}
