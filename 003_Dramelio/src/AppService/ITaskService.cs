/*
 * Looks up one task by id, or one task group by id.
 */
using Dramelio.Reminders;

namespace Dramelio.AppService
{
    public interface ITaskService
    {
        Task GetTask(int id);
        TaskGroup GetTaskGroup(int groupId);
    }
}
