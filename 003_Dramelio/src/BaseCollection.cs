using System;
using System.Collections;
using System.Collections.Generic;

namespace Dramelio
{
    /// <summary>
    /// Wraps a List&lt;T&gt; and exposes only non-generic enumeration plus insert, index lookup and
    /// range add.
    /// </summary>
    public abstract class BaseCollection<T> : IEnumerable
    {
        protected List<T> _internalCollection = new List<T>();

        /// <summary>
        /// The given list is stored by reference, so later changes through this collection show in
        /// the caller's list.
        /// </summary>
        public BaseCollection(List<T> internalCollection)
        {
            _internalCollection = internalCollection;
        }

        public BaseCollection()
        {

        }

        public IEnumerator GetEnumerator()
        {
            return _internalCollection.GetEnumerator();
        }

        public void Insert(int i, T employee)
        {
            _internalCollection.Insert(i, employee);
        }

        public int IndexOf(T employee)
        {
            int ii = _internalCollection.IndexOf(employee);
            return ii;
        }

        public void AddRange(List<T> employees)
        {
            _internalCollection.AddRange(employees);
        }

    }

}
