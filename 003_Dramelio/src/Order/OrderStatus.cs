namespace Dramelio.Order
{
    /// <summary>
    /// The case statuses that count as an order still open: the same numbers as CaseStatus.Opened
    /// and CaseStatus.WaitingForApproval (Table.GetTableStatus counts status 0 or 8 as open).
    /// </summary>
    public enum OrderStatus
    {
        Open = CaseStatus.Opened,
        Pending = CaseStatus.WaitingForApproval
    }
}
