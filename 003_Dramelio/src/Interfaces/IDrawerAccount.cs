/*
 * System account linked to another account by SafeAccountID, with its name read-only.
 */
using Dramelio.Data.Tools;

namespace Dramelio.Interfaces
{
    public interface IDrawerAccount : ISystemAccount, IBaseAccount, IGaBase
    {
        int SafeAccountID { get; set; }
        string SafeAccountName { get; }
    }
}
