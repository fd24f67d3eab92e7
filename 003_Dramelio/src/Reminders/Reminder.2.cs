using System.Linq;
using Dramelio.Infrastructure;

namespace Dramelio.Reminders
{
    #region enums

    /// <summary>
    /// Members have no explicit values, so they number from zero in declaration order; inserting or
    /// reordering changes any stored numeric value.
    /// </summary>
    public enum ReminderType { Normal, Payroll, InventorySummriesing, TaxesPreparation, ReorderGoods, Reservation, System }

    /// <summary>
    /// UnSpesifed is 6, not 3, so values 3 to 5 belong to no member.
    /// </summary>
    public enum TaskStatusType
    {
        Incomplete = 0,
        Done = 1,
        InProgress = 2,
        UnSpesifed = 6
    }

    public enum ReminderAction
    {
        Unspesified = 0,
        Notdone = 1,
        Done = 2,
        Suspended = 3,
        Rescheduled = 4
    }

    #endregion //enums

    #region interfaces

    public interface IReminderRepository : IRepository<Reminder>
    {
        IQueryable<ReminderItem> QueryReminderItems();
    }

    #endregion //interface
}
