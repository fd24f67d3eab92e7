/*
 * Turns table rows into a list of ItemObject entries and passes each entry's DataNeeded request on
 * to listeners of the list, adding the entry's position as a row index. ConvertTableToItems builds
 * the entries and adds them through the hiding Add, which is the step that subscribes the list to
 * each entry. raiseColumnEvent then forwards each request with that index. Both events use custom
 * accessors that update their backing delegates without locks.
 */
using System;
using System.Data.Objects;
using System.Data.Objects.DataClasses;
using System.Data;
using Dramelio.Data;
using Dramelio.Catalog;
using Dramelio.Exceptions;
#pragma warning disable 1591

namespace Dramelio.Templates
{
    #region "Item Management"
    [Serializable()]
    public class ItemObjects : System.Collections.Generic.List<ItemObject>
    {
        #region "Events"
        /// <summary>
        /// Receives the column asked for, the entry's index in this list (-1 when it is absent) and
        /// a by-ref value that a handler can set for the asking entry.
        /// </summary>
        public delegate void DataNeededEventHandler(int ColumnIndex, int RowIndex, ref object Value);
        public delegate void DataTypeNeededEventHandler(int RowIndex, int value);
        #endregion
        #region "Declarations"
        private DataNeededEventHandler DataNeededEvent;
        private DataTypeNeededEventHandler DataTypeNeededEvent;
        #endregion
        public static ItemObjects ConvertTableToItems(System.Data.DataTable dt)
        {
            ItemObjects Items = new ItemObjects();
            foreach (System.Data.DataRow dr in dt.Rows)
            { 
                ItemObject iTm = new ItemObject();
                iTm.theName = dr[0].ToString();
                for (int I = 0; I <= dr.ItemArray.Length - 2; I++)
                {
                    if(I<8)iTm.SetItemValue(dr[I+1], I);
                }
                // Items is typed ItemObjects, so this calls the hiding Add below and hooks the
                // entry's DataNeeded.
                Items.Add(iTm);

            }
            return Items;
        }
        #region "Add Event Management override"
        /// <summary>
        /// This hides List.Add with new rather than overriding it, so only calls made through an
        /// ItemObjects reference subscribe the entry. Add through a List&lt;ItemObject&gt; or
        /// interface reference, AddRange and Insert all store the entry without the hook.
        /// </summary>
        public virtual new void Add(ItemObject item)
        {
            base.Add(item);
            item.DataNeeded += new ItemObject.DataNeededEventHandler(raiseColumnEvent);
        }
        #endregion
        #region "Events"

        public event DataNeededEventHandler DataNeeded
        {
            add
            {
                // Compare-and-swap loop: combine the new handler into the value last read, then
                // retry when another thread replaced the field in between, so no concurrent
                // subscription is lost; remove and the second event work the same way.
                DataNeededEventHandler previous;
                DataNeededEventHandler handler = this.DataNeededEvent;
                do
                {
                    previous = handler;
                    DataNeededEventHandler updated = (DataNeededEventHandler)System.Delegate.Combine(previous, value);
                    handler = System.Threading.Interlocked.CompareExchange<DataNeededEventHandler>(ref this.DataNeededEvent, updated, previous);
                }
                while (handler != previous);
            }
            remove
            {
                DataNeededEventHandler previous;
                DataNeededEventHandler handler = this.DataNeededEvent;
                do
                {
                    previous = handler;
                    DataNeededEventHandler updated = (DataNeededEventHandler)System.Delegate.Remove(previous, value);
                    handler = System.Threading.Interlocked.CompareExchange<DataNeededEventHandler>(ref this.DataNeededEvent, updated, previous);
                }
                while (handler != previous);
            }
        }

        public event DataTypeNeededEventHandler DataTypeNeeded
        {
            add
            {
                DataTypeNeededEventHandler previous;
                DataTypeNeededEventHandler handler = this.DataTypeNeededEvent;
                do
                {
                    previous = handler;
                    DataTypeNeededEventHandler updated = (DataTypeNeededEventHandler)System.Delegate.Combine(previous, value);
                    handler = System.Threading.Interlocked.CompareExchange<DataTypeNeededEventHandler>(ref this.DataTypeNeededEvent, updated, previous);
                }
                while (handler != previous);
            }
            remove
            {
                DataTypeNeededEventHandler previous;
                DataTypeNeededEventHandler handler = this.DataTypeNeededEvent;
                do
                {
                    previous = handler;
                    DataTypeNeededEventHandler updated = (DataTypeNeededEventHandler)System.Delegate.Remove(previous, value);
                    handler = System.Threading.Interlocked.CompareExchange<DataTypeNeededEventHandler>(ref this.DataTypeNeededEvent, updated, previous);
                }
                while (handler != previous);
            }
        }
        #endregion
        /// <summary>
        /// Value is passed by ref, so whatever a list-level handler assigns reaches the entry that
        /// raised the request.
        /// </summary>
        private void raiseColumnEvent(object sender, int ColumnIndex, ref object Value)
        {
            int RowIndex = -1;
            if (Contains((ItemObject)sender)) RowIndex = IndexOf((ItemObject)sender);
            if (DataNeededEvent != null)
                DataNeededEvent(ColumnIndex, RowIndex, ref Value);

        }

    }
    #endregion
}
#pragma warning restore 1591
