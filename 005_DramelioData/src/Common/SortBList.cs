using System.Collections.Generic;
using System.ComponentModel;
using Dramelio.Data.Common;

namespace Dramelio.Data
{
    /// <summary>
    /// GBindingSortedList made from a list, and sortable by property name.
    /// </summary>
    [System.Serializable]
    public class SortBList<T> : GBindingSortedList<T>
    {
        public SortBList() { }

        /// <summary>
        /// A List&lt;T&gt; is wrapped as it is; any other list is copied, since sorting works on a
        /// List&lt;T&gt;.
        /// </summary>
        public SortBList(IList<T> list) : base(list as List<T> ?? new List<T>(list)) { }

        public void ApplySort(string propertyName, ListSortDirection direction)
        {
            ApplySortCore(TypeDescriptor.GetProperties(typeof(T))[propertyName], direction);
        }
    }
}
