/*
 * Job case service: get by ID, change status, and update.
 */
using Dramelio.Data;

namespace Dramelio.Order
{
    public interface IJobCaseService 
    {
         JobCase Get(int id);
        void ChangeStatus(JobCase jobCase, CaseStatus status);
        JobCase Update(JobCase jobCase);
    }
}
