/*
 * Adds a convenience overload to any LineItem collection that builds an item from a name, price,
 * ID and creator, optionally rejecting duplicate names.
 */
using System;
using System.Collections.Generic;

namespace Dramelio.Catalog
{
    public static class LineItemCollectionExtension
    {

        #region add(this LineItem sender  , Name , price  , CreatorID  ,Lookupcolumn value , column value)
        public static void Add(this ICollection<LineItem> sender, string LineItemName, decimal Price, int LineItemID, int CreatorID, bool CheckDup = false)
        {
            LineItem li, Temp;
            // An empty or null name throws before anything is built or added.
            if (string.IsNullOrEmpty(LineItemName))
            {
                throw new Exception("You did not enter the name of the line Item , please try again ");
            }

            
            li = new LineItem();
            // The duplicate check compares names exactly and is case-sensitive, and it scans every
            // existing item.
            if (CheckDup)
            {
                foreach (LineItem lti in sender)
                {
                    Temp = lti;
                    if (Temp.Name == LineItemName)
                    {
                        throw new Exception("You already have this item in the current list");
                    }
                }
            }
            
            li.ID = LineItemID;
            li.Name = LineItemName;
            li.BasePrice = Price;
            li.CreatorID = CreatorID;
            sender.Add(li);
            
        }
        #endregion
               
    }
}
