using System.Collections;
using System.ComponentModel;

namespace Dramelio.Order
{
    public sealed partial class JobCaseDataSource
    {
        /// <summary>
        /// The cases that meet the filter, a page of maximumRows from startRowIndex (0 rows: all).
        /// </summary>
        [DataObjectMethod(DataObjectMethodType.Select)]
        public static JobCaseCollection Search(JobCaseFilter filter, int maximumRows, int startRowIndex, string sortExpression)
        {
            JobCaseCollection cases = new JobCaseCollection();
            ArrayList ids = filter.GetIDs(sortExpression);
            for (int i = startRowIndex; i < ids.Count && (maximumRows <= 0 || i < startRowIndex + maximumRows); i++)
                cases.Add(Load((int)ids[i]));
            return cases;
        }
    }
}
