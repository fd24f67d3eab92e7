/*
 * Declares a dirty flag for change tracking and the record sync states.
 */
namespace Dramelio.Data.Tools
{
    public interface IDbChanges
    {
        bool dirty { get; set; }
    }

    public enum SyncStatus
    {
        NotSynced,
        Synced,
        DontSync
    }
}
