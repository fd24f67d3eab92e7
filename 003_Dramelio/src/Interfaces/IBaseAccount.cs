using Dramelio.Data;
using Dramelio.Financial.Accounts;

namespace Dramelio.Interfaces
{
    /// <summary>
    /// An object that owns a row of the Accounts table (client, vendor, item, category, system
    /// account ...). Save is the object's own, so IBaseAccountExtension.Save can call it.
    /// </summary>
    public interface IBaseAccount
    {
        Account Account { get; }
        int Save(DataCon dcon);
    }
}
