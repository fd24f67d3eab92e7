namespace Dramelio.POS.Tables
{
    using Dramelio.Order;
    using System.Collections;
    using System.Collections.Generic;
    using System.ComponentModel;

    public sealed partial class POSOrderDataSource
    {
        /// <summary>
        /// The rights an order screen asks for.
        /// </summary>
        public static class ActionIDS
        {
            public const ActionType Managing = ActionType.Split;
            public const ActionType Printing = ActionType.Print;
            public const ActionType SettlingCash = ActionType.CloseCash;
            public const ActionType SettlingCC = ActionType.CloseCreditCard;
        }

        /// <summary>
        /// The orders that meet the filter, a page of maximumRows from startRowIndex (0 rows: all).
        /// </summary>
        [DataObjectMethod(DataObjectMethodType.Select)]
        public static List<IPOSOrder> Search(JobCaseFilter filter, int maximumRows, int startRowIndex, string sortExpression)
        {
            List<IPOSOrder> orders = new List<IPOSOrder>();
            ArrayList ids = filter.GetIDs(sortExpression);
            for (int i = startRowIndex; i < ids.Count && (maximumRows <= 0 || i < startRowIndex + maximumRows); i++)
                orders.Add(Load((int)ids[i]));
            return orders;
        }
    }
}
