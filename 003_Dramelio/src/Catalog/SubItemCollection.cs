/*
 * Holds the sub-items of one line item and saves them inside a single database transaction. Load
 * first reads the sub-items tied directly by LineItemID, in SortOrder. It then adds those linked
 * through the LineItemsSubItems join table, skipping any whose ID is already present. Save stamps
 * each current sub-item with the line item ID and saves it, then marks and saves each entry of
 * DeletedList. It commits only if every save succeeds and rolls back otherwise.
 */
using System;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;
using System.Data;
using Dramelio.Common.SQLS;

namespace Dramelio.Catalog
{
    [Serializable]
    public class SubItemCollection : GList<SubItem>
    {
        internal LineItem Parent;
        public string LastError;

        public SubItemCollection(LineItem Prt) : base()
        {
            Parent = Prt;
        }
        public  void Load(int LineItemID)
        {
            base.Clear();
            try
            {
                // Direct children come first and keep their SortOrder. Linked ones are appended
                // after them.
                using (IDataReader reader = DbTools.ExecuteReader("Select * from SubItems where LineItemID=" + LineItemID + " order by SortOrder", null, DataCon.ConnectionString))
                {
                    while (reader.Read())
                    {
                        SubItem el = new SubItem(this);
                        el.Fill(reader);
                        this.Add(el);
                    }

                }
                string Q = "Select Subitems.* from LineItemsSubItems LItSub Inner Join Subitems ON SubItems.ID = LItSub.SubItemID where LItSub.LineItemID=" + LineItemID;
                
                using (IDataReader reader = DbTools.ExecuteReader(Q, null, DataCon.ConnectionString))
                {
                    while (reader.Read())
                    {
                        bool Exist = false;
                        foreach (SubItem item in this)
                        {
                            // Column 0 of the joined row is taken as the sub-item ID. The check is
                            // a linear scan, so 10 loaded items and 5 linked rows cost up to 50
                            // comparisons.
                            if (item.ID == reader.GetInt32(0)) { Exist = true; break; }
                        }
                        if (!Exist)
                        {
                            SubItem el1 = new SubItem(this);
                            el1.Fill(reader);
                            this.Add(el1);
                        }
                    }

            
                }
                
            }
            catch (Exception)
            {
                throw;
            }
        }

        public  void Save(int LineItemID )
        {
            Save(LineItemID,null);
        }
        public void Save(int LineItemID, DataCon Dc)
        {
             

            DataCon.ConnectionString = DataCon.ConnectionString;
            // Dc is passed by reference. Whatever DataCon it holds afterwards is used for every
            // Save below, which keeps all writes in one transaction.
            base.BeginDbTxn(ref Dc);
            try
            {

                foreach (SubItem SItem in this)
                {
                    // Stamps the owning line item's ID so newly added sub-items are attached to it
                    // when saved.
                    SItem.LineItemID = LineItemID;
                    SItem.Save(Dc);
                }
                foreach (SubItem SItem in this.DeletedList)
                {
                    // Deleted items are marked first so that they go through the same Save call as
                    // the live ones.
                    SItem.MarkAsDeleted();
                    SItem.Save(Dc );
                }

                base.CommitDbTxn();
            }
            catch (Exception e)
            {
                // The message is kept in LastError before the rollback, and the exception is then
                // rethrown to the caller.
                LastError = e.Message;
                RollBackDbTxn(e);
                throw e;
            }
            finally { EndDbTxn(); }
        }
    }
}
