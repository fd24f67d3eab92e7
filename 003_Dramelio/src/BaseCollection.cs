/*
 * Wraps a List<T> in a non-generic enumerable base class, passing inserts, index lookups and range
 * adds straight through to that list.
 */
using System;
using System.Collections;
using System.Collections.Generic;

namespace Dramelio
{
    public abstract class BaseCollection<T> : IEnumerable
    {
        protected List<T> _internalCollection = new List<T>();

        /// <summary>
        /// Stores the caller's list itself, so later changes made through either side show in both.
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

        public void Insert(int i, T item)
        {
            _internalCollection.Insert(i, item);
        }

        public int IndexOf(T item)
        {
            return _internalCollection.IndexOf(item);
        }

        public void AddRange(List<T> items)
        {
            _internalCollection.AddRange(items);
        }

    }

}
