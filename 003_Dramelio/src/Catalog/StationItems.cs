/*
 * Keeps a bindable list of line-item station entries and tracks which ones were removed, so one
 * Save call can persist both kinds of change. Remove and RemoveAt record each dropped entry. Save
 * then calls Delete on every recorded entry before it saves each entry still in the list.
 */
using System.Xml.Serialization;

using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Data.SqlClient;
using System.Collections.Generic;

namespace Dramelio.Catalog
{
    public class StationItems : GBindingList<LineItemStation>
    {
         
       
        private readonly List<LineItemStation> removeditems = new List<LineItemStation>();



        /// <summary>
        /// Builds the entry from the database by its ID before appending it, so the caller gets
        /// back an already loaded object.
        /// </summary>
        public LineItemStation Add(int ItemID)
        {
            LineItemStation LineItem = new LineItemStation();
            LineItem.Load(ItemID);
            base.Add(LineItem);
            return LineItem;
        }

        public LineItemStation Add(LineItemStation lineItem)
        {
            base.Add(lineItem);
            return lineItem;
        }

        public virtual void Remove(LineItemStation LineItem)
        {
            base.Remove(LineItem);
            // Without this record, Save would never call Delete on the dropped entry.
            removeditems.Add(LineItem);
        }
         public virtual void RemoveAt(int index)
        {
            // Goes through Remove so the entry is also recorded for deletion.
            Remove(this[index]);
        }

         public void Save()
         {
             for (int i = 0; i <= removeditems.Count - 1; i++)
             {
                 LineItemStation LItem = removeditems[i];
                 LItem.Delete();
             }
             for (int i = 0; i <= Count - 1; i++)
             {
                 this[i].Save();
             }
         }
    }
}
