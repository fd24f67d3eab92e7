namespace Dramelio.Order.OrderItems
{
    public partial class CaseItemCollection
    {
        /// <summary>
        /// The lines of a case (ParentCase may be null for a loose list). Added and removed lines
        /// are followed through ListChanged, so the case hears of every change.
        /// </summary>
        public CaseItemCollection(JobCase ParentCase)
        {
            _ParentCase = ParentCase;
            ListChanged += Me_ListChanged;
        }
    }
}
