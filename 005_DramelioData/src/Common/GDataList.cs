/*
 * Keeps an in-memory list of T that notifies ListChanged subscribers and records removed elements
 * in DeletedList, so kept and deleted items can be handed on together. All storage goes to one
 * Collection<T>, and both the IList<T> and the non-generic IList members forward to it. Removal
 * paths add the element to DeletedList, and several add, insert and remove paths raise ListChanged
 * with the item as sender. The transaction helpers hold a DataCon that is either opened here or
 * shared from a caller. The expected order is BeginDbTxn, then CommitDbTxn or RollBackDbTxn, then
 * EndDbTxn; RollBackDbTxn calls EndDbTxn itself.
 */
using System;
using System.ComponentModel;
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.Linq;

/// <summary>
/// 
///通知列表对象，有如下扩展功能
///一、支持类似javascript的集合处理函数
///
///二、支持删除元素时对元素的状态进行跟踪，实现该功能的属性：DeletedList
///对于实体类型T，粗暴的做法就是删除的时候设置一个标记位，表示到底删除了没有，但对于需要通过数据库访问远程数据的网络程序，T本身可能没有什设置标记位的能力，所以，通过架构解决就好了，不用劳烦T了，而且用起来极方便：从中每次Remove掉的元素放到DeletedList里，一并提过BLL层就可以了，这样便于事务的回滚。
/// </summary>
namespace Dramelio.Data.Common
{

    public class GDataList<T> : IList<T>, IList
    {
        /// <summary>
        /// The only backing store. It is always a Collection&lt;T&gt;, which implements
        /// IList&lt;T&gt;, so the list property returns this same object and indexed writes through
        /// it change the real contents.
        /// </summary>
        private readonly ICollection<T> _list = new Collection<T>();
        private IList<T> list
        {
            get
            {
                var liveList = _list as IList<T>;
                if (liveList != null)
                    return liveList;

                return _list.ToList();
            }

        }

        protected DataCon CurrentConnection;
        private DataCon DbTxnConnection;
        /// <summary>
        /// True from BeginDbTxn until EndDbTxn; CheckDbTxnBusy rejects commit, rollback and end
        /// calls outside that window.
        /// </summary>
        private bool IsBusyInDbTxn;
         /// <summary>
         /// Delegate chain behind ListChanged; it is updated only by the compare-exchange loops in
         /// the event accessors and invoked by RaiseListChanged.
         /// </summary>
         [NonSerialized]
		private ListChangedEventHandler onListChanged;
        /// <summary>
        /// 用来记录从列表中删除过的元素，每次删除元素的时候，该对象都进行记录
        /// </summary>
        protected List<T> DeletedList = new List<T>();

        private bool _raiseListChangedEvents = true;
        /// <summary>
        /// True when BeginDbTxn was given an existing connection. In that case CommitDbTxn does not
        /// commit, and EndDbTxn neither closes the connection nor clears the connection fields.
        /// </summary>
        private bool savingConIsShard = false;
        /// <summary>
        /// 是否引发列表修改事件
        /// </summary>
        public bool RaiseListChangedEvents
        {
            get { return _raiseListChangedEvents; }
            set
            {
                _raiseListChangedEvents = value;
            }
        }   
     
        public int Add(object value)
        {
            RaiseListChanged((T)value ,new ListChangedEventArgs(ListChangedType.ItemAdded, this.list.IndexOf((T)value)));
            return ((IList)(this._list)).Add(value);
        }

        public bool Contains(object value)
        {
            return ((IList)(this._list)).Contains(value);
        }

        public int IndexOf(object value)
        {
            return ((IList)(this._list)).IndexOf(value);
        }

        public void Insert(int index, object value)
        {
            ((IList)(this._list)).Insert(index, value);
        }

        public void Remove(object value)
        {
        
            // Contains compares by equality, so an element removed twice is recorded only once.
            if (!this.DeletedList.Contains((T)value))
                this.DeletedList.Add((T)value);
            // Raised before the removal, so the reported index is the item's position while it is
            // still in the list.
            RaiseListChanged((T)value, new ListChangedEventArgs(ListChangedType.ItemDeleted, this.list.IndexOf((T)value)));
            ((IList)(this._list)).Remove(value);
        }

        public void CopyTo(Array array, int index)
        {
            ((ICollection)(this._list)).CopyTo(array, index);
        }

        public object SyncRoot
        {
            get
            {
                return ((IList)(this._list)).SyncRoot;
            }
        }

        public bool IsSynchronized
        {
            get
            {
                return ((IList)(this._list)).IsSynchronized;
            }
        }

        public bool IsFixedSize
        {
            get
            {
                return ((IList)(this._list)).IsFixedSize;
            }
        }

        object IList.this[int index]
        {
            get
            {
                return this.list[index] ;
            }
            set
            {
                this.list[index] =(T) value;
            }
        }

        public IEnumerator<T> GetEnumerator()
        {
            return _list.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return GetEnumerator();
        }
        public void Add(T item)
        {
            _list.Add(item);
            RaiseListChanged(item, new ListChangedEventArgs(ListChangedType.ItemAdded, this.list.IndexOf(item)));
        }

        public void Clear()
        {
            // Every current element is recorded as deleted, but no ListChanged event is raised.
            foreach (var item in this)
                if (!this.DeletedList.Contains(item))
                    this.DeletedList.Add(item);
            _list.Clear();
        }

        public bool Contains(T item)
        {
            return this._list.Contains(item);
        }

        public void CopyTo(T[] array, int arrayIndex)
        {
            _list.CopyTo(array, arrayIndex);
        }

        public virtual bool Remove(T item)
        {

            if (!this.DeletedList.Contains(item))
                this.DeletedList.Add(item);

            // As in the object overload, the event fires before removal so IndexOf still finds the
            // item.
            RaiseListChanged(item, new ListChangedEventArgs(ListChangedType.ItemDeleted, this.list.IndexOf(item)));
            return _list.Remove(item);
        }

        public int Count
        {
            get { return _list.Count; }
        }

        public bool IsReadOnly
        {
            get { return ((IList)(this._list)).IsReadOnly; }
        }

        public int IndexOf(T item)
        {
            return list.IndexOf(item);
        }

        public void Insert(int index, T item)
        {
            list.Insert(index, item);
            RaiseListChanged(item, new ListChangedEventArgs(ListChangedType.ItemAdded, this.list.IndexOf(item)));
        }

        public virtual void RemoveAt(int index)
        {

            // The item is read first because after RemoveAt the slot holds the next element. For
            // example, removing at 2 from [a,b,c,d] records c and reports ItemDeleted at index 2.
            var item = this.list[index];
            if (!this.DeletedList.Contains(this[index]))
                this.DeletedList.Add(this[index]);
            list.RemoveAt(index);
            RaiseListChanged(item, new ListChangedEventArgs(ListChangedType.ItemDeleted, index));
        }

        public T this[int index]
        {
            get { return list[index]; }
            set { list[index] = value; }
        }

        #region ListChange
        private void RaiseListChanged(T item, ListChangedEventArgs e)
        {
            // Nothing fires while RaiseListChangedEvents is false or no handler is attached.
            if (RaiseListChangedEvents)
                if(this.onListChanged!=null)
                    this.onListChanged(item, e);
        }

        public virtual event ListChangedEventHandler ListChanged
        {
            add
            {
	            System.ComponentModel.ListChangedEventHandler previous;
	            System.ComponentModel.ListChangedEventHandler current = this.onListChanged;
	            // Lock-free update: combine value with the chain that was read, and swap it in
	            // only if the field still holds that chain. If another thread changed it
	            // meanwhile, the loop retries with the newer chain so no subscription is lost.
	            do
	            {
		            previous = current;
		            System.ComponentModel.ListChangedEventHandler updated = (System.ComponentModel.ListChangedEventHandler)System.Delegate.Combine(previous, value);
		            current = System.Threading.Interlocked.CompareExchange(ref this.onListChanged, updated, previous);
	            }while((object)(current) != (object)(previous));
   
            }

            remove
            {
	            System.ComponentModel.ListChangedEventHandler previous;
	            System.ComponentModel.ListChangedEventHandler current = this.onListChanged;
	            // Same retry loop as add, removing value from the chain instead of combining it.
	            do
	            {
		            previous = current;
		            System.ComponentModel.ListChangedEventHandler updated = (System.ComponentModel.ListChangedEventHandler)System.Delegate.Remove(previous, value);
		            current = System.Threading.Interlocked.CompareExchange(ref this.onListChanged, updated, previous);
	            }while((object)(current) != (object)(previous));
   

            }
        }

        #endregion ListChanged

        #region TransactionManager
        /// <summary>
        /// 开始一个数据库操作事务
        /// </summary>
        protected internal void BeginDbTxn(ref DataCon dcn)
        {
            // Defaults to ReadCommitted isolation.
            BeginDbTxn(ref dcn, IsolationLevel.ReadCommitted);
        }

        /// <summary>
        /// 开始一个数据库操作事务
        /// </summary>
        protected internal void BeginDbTxn(ref DataCon dcn,IsolationLevel isoLVL )
        {
            this.IsBusyInDbTxn = true;
            // With no connection, a new DataCon is opened at the requested level and handed back
            // through ref. A non-null connection is used as given and marked shared.
            if (dcn == null)
            {
                dcn = new DataCon();
                dcn.Open(isoLVL);
            }
            else
                savingConIsShard = true;
            this.DbTxnConnection = dcn;
            this.CurrentConnection = dcn;

        }

        /// <summary>
        /// 回滚当前数据库事务
        /// </summary>
        protected internal void RollBackDbTxn(Exception ex)
        {
            // Throws GADataAccessException with ex as inner exception when no transaction is
            // active. The rollback is issued even on a shared connection, and then EndDbTxn resets
            // the state.
            CheckDbTxnBusy(ex);
            if (this.DbTxnConnection != null)
                this.DbTxnConnection.RollBack();
            EndDbTxn();
        }

        protected internal void EndDbTxn()
        {
            CheckDbTxnBusy();

            // An owned connection is closed and disposed, and both fields are cleared; a shared
            // one stays open and assigned.
            if (!savingConIsShard)
            {
                this.DbTxnConnection.Close();
                this.DbTxnConnection.Dispose();
                this.DbTxnConnection = null;
                this.CurrentConnection = null;
            }
            IsBusyInDbTxn = false;
            savingConIsShard = false;
        }

        protected internal void CommitDbTxn()
        {
            CheckDbTxnBusy();

            // A shared connection is not committed here.
            if (this.DbTxnConnection != null && !savingConIsShard)
                this.DbTxnConnection.Commit();
        }
        private void CheckDbTxnBusy()
        {
            CheckDbTxnBusy(null);

        }

        private  void CheckDbTxnBusy(Exception ex)
        {
            var emsg = "";
            // If both checks fail, the null-connection message is used because it is assigned
            // last.
            if (!this.IsBusyInDbTxn)
                emsg = "Invalid call  ,while there is no db transaction in progress";
            if (this.DbTxnConnection == null)
                emsg = "Invalid call   ,while there is connection is null";
            if (emsg != "")
            {
                if (ex != null)
                    throw new GADataAccessException(emsg, ex);
                else
                    throw new GADataAccessException(emsg);
            }
        }

        /// <summary>
        /// Static access to the protected connection field, so code outside the class hierarchy can
        /// set or read the DataCon of any instance.
        /// </summary>
        public static void SetDbHandler(GDataList<T> obj, DataCon NewConn)
        {
            obj.CurrentConnection = NewConn;
        }
        public static DataCon GetDbHandler(GDataList<T> obj)
        {
            return obj.CurrentConnection;
        }
        #endregion TransactionManager


        #region js

        /// <summary>
        /// for each item in list call action
        /// </summary>
        public void ForEach(Action<T> action)
        {
            // Iterates the live store, so action must not add or remove items; the underlying
            // enumerator throws if the collection changes during enumeration.
            foreach (var item in this._list)
            {
                action(item);
            }
        }

        /// <summary>
        /// 增加多个元素
        /// </summary>
        public void AddRange(IEnumerable<T> collection)
        {
            // Goes through Add(T), so each element raises its own ItemAdded event.
            foreach (var item in collection)
                this.Add(item);
        }
        public void CopyTo(T[] array)
        {
            // Copies to the start of array, which must have room for Count elements.
            this._list.CopyTo(array, 0);
        }
        #endregion js
    }

}
