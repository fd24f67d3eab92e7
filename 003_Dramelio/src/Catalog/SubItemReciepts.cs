/*
 * Holds the receipt rows of one parent sub-item and loads them by ParentSubItemID when
 * constructed. Add builds and validates a new row for that parent before listing it. Save applies
 * deletions and then saves the current rows on the caller's DataCon.
 */
using System.Data;
using Dramelio.Common;

using Dramelio.Common.SQLS;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Data.SqlClient;

namespace Dramelio.Catalog
{
    public class SubItemReciepts : GList<SubItemReciept>
    {


        SubItem Parent;
        /// <summary>
        /// Remembers the ID last loaded so that Add can fill in ParentSubItemID when Parent is
        /// null.
        /// </summary>
        int LoadedItemID = 0;

        public SubItemReciepts(int SubItemID) : base()
        {
            Load(SubItemID );
        }
        public SubItemReciepts(SubItem Parent)
            : base()
        {
            Load(Parent.ID);
        }
        public void Load(int SubItemID)
        {

            using (IDataReader reader = DbTools.ExecuteReader("Select * from SubItemsReciept  where ParentSubItemID=" + SubItemID, null, DataCon.ConnectionString ))
            {
                while (reader.Read())
                {
                    SubItemReciept el = new SubItemReciept();
                    // false leaves the reader open for the next rows; the using block closes it.
                    el.Fill(reader, false);
                    this.Add(el);
                }
            }
            LoadedItemID = SubItemID;
            this.DeletedList.Clear();
        }
        internal void Save(DataCon dcn)
        {
            // Deletions run before saves, and both use the caller's DataCon. DeletedList is
            // cleared afterwards so that a repeated Save does not delete the same rows again.
            foreach (SubItemReciept del in this.DeletedList)
            {
                del.MarkAsDeleted();
                del.Delete(dcn, " SubItemRecieptID=" + del.SubItemRecieptID);
            }

            foreach (SubItemReciept el in this)
            {
                el.Save(dcn);
            }
            this.DeletedList.Clear();
        }
        public void Add(int itemID, decimal Qty, int UnitMeasreID)
        {
            SubItemReciept Obj = new SubItemReciept();
            Obj.LineItemID = itemID;
            if (Parent == null)
                Obj.ParentSubItemID = LoadedItemID;
            else
                Obj.ParentSubItemID = Parent.ID;
            Obj.Qty = Qty;
            Obj.UnitMeasureID = UnitMeasreID;
            // Validate runs before the row joins the list, so an itemID or UnitMeasreID of 0
            // throws and nothing is added.
            Obj.Validate();

            this.Add(Obj);
        }


    }
}
