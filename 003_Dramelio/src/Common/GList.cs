using System;
using Dramelio.Data.Common;

namespace Dramelio.Common
{
    /// <summary>
    /// The business layer's list: the data layer's GDataList (DeletedList, the shared
    /// CurrentConnection and the Begin/Commit/RollBack/EndDbTxn helpers), as GBindingList is
    /// GBindingDataList.
    /// </summary>
    [Serializable]
    public class GList<T> : GDataList<T>
    {
    }
}
