/*
 * Generic repository: query, batch save, update, load by int ID, and delete.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;

namespace Dramelio.Infrastructure
{
    public interface IRepository<T>
    {
        IQueryable<T> Get();
        /// <summary>
        /// The filter is an expression tree rather than a delegate, so a query provider can
        /// translate it.
        /// </summary>
        IQueryable<T> Get(Expression<Func<T, bool>> predicate);
        IEnumerable<T> SaveOrUpdateAll(params T[] entities);
        T Update(T entity);
        T Load(int id);
        void Delete(T entity);
    }
}
