namespace Dramelio
{
    /// <summary>
    /// Status of a sold line as kept in CaseItems.ItemStatus, where the values are those of
    /// Common.ObjectStatus: a line that is sold (on an open or closed case) is an active line.
    /// </summary>
    public enum ItemStatus
    {
        Active = Common.ObjectStatus.Active,
        Sold = Common.ObjectStatus.Active,
        Opened = Common.ObjectStatus.Active
    }
}
