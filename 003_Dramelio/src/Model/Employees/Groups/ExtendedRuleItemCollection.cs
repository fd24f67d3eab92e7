/*
 * Holds a group's extended rule items in memory, loading them from the ExtenedGpRuleItems table
 * and writing them back. Remove records what was taken out so that Save can delete those rows
 * after saving the remaining items under the given group. The extension Add overloads build new
 * items flagged dirty, or fold an item into an existing one that has the same rule name.
 */
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Dramelio.Common;


namespace Dramelio.Model.Employees.Groups
{
    public class ExtenedGrroupRuleItemCollection : GList<ExtendedGroupRuleItem>
    {
        /// <summary>
        /// Tracks removed items until the next Save or Load, since dropping them from the list
        /// alone would leave their rows in the table.
        /// </summary>
        private readonly ArrayList removedItems = new ArrayList();

        public void Remove(ExtendedGroupRuleItem ExRuleItem)
        {
            base.Remove(ExRuleItem);
            removedItems.Add(ExRuleItem);
        }
        public void Load(int GroupID)
        {
            var DS = new DataSet();
            DS = (Services.FillDataSet("select * from  ExtenedGpRuleItems where GroupID =" + GroupID, false));
            // Clearing both lists means a reload throws away any deletes that were still pending.
            Clear();
            removedItems.Clear();
            foreach (DataRow row in DS.Tables[0].Rows)
            {
                var Item = new ExtendedGroupRuleItem();
                Item.Fill(row);
                Add(Item);
            }

        }

        public void Save(int GroupID)
        {
            foreach (var item in this)
            {
                // Each item is stamped with the group ID before saving, so items added without one
                // end up in this group.
                item.GroupID = GroupID;
                item.Save(null);
            }
            foreach (ExtendedGroupRuleItem item in removedItems)
                Services.ExecuteQuery("Delete From ExtenedGpRuleItems where ID =" + item.ID);
            // Emptied after the deletes run, so a second Save doesn't issue them again.
            removedItems.Clear();
        }       
    }
    public static class ExtenedGrroupRuleItemExtension
    {
        public static void Add(this ICollection<ExtendedGroupRuleItem> sender, string RuleName, decimal Limit, bool Valid)
        {
            // Defaults to today's date as the expiry, with expiry turned off.
            Add(sender, RuleName, Limit, Valid, System.DateTime.Today, false);
        }

        public static void Add(this ICollection<ExtendedGroupRuleItem> sender, string RuleName, decimal Limit, bool Valid, System.DateTime ExpireDate, bool Expriable)
        {
            var NewItem = new ExtendedGroupRuleItem();
            NewItem.RuleName = RuleName;
            NewItem.Limit = Limit;
            NewItem.Valid = Valid;
            NewItem.ExpDate = ExpireDate;
            NewItem.Expireable = Expriable;
            NewItem.dirty = true;
            sender.Add(NewItem);
        }

        public static void Add(this ICollection<ExtendedGroupRuleItem> sender, ExtendedGroupRuleItem EruleItem)
        {
            foreach (var item in sender)
            {
                // Only the first item with a matching name is updated before returning. For
                // example, an existing "X" with Limit 5 merged with an "X" that has Limit 8 ends
                // up with Limit 8, and the count stays the same.
                if (item.RuleName == EruleItem.RuleName)
                {
                    item.Limit = EruleItem.Limit;
                    item.Expireable = EruleItem.Expireable;
                    item.ExpDate = EruleItem.ExpDate;
                    item.Valid = EruleItem.Valid;
                   return;

                }
            }
            sender.Add(EruleItem);
        }
    }
}
