namespace Dramelio.POS.Tables.POSOrderItems
{
    /// <summary>
    /// The lines of POS orders, as the order screens ask for them.
    /// </summary>
    public sealed class CaseItemDataSource
    {
        /// <summary>
        /// The rights the order screens ask for on lines: voiding a line is deleting it
        /// (CaseItemCollection.Remove).
        /// </summary>
        public static class ActionIDS
        {
            public const ActionType Voiding = ActionType.Delete;
        }
    }
}
