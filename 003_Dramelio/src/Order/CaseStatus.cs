/*
 * Case status values; 10 is unassigned, and many of the later names are aliases.
 */
namespace Dramelio.Order
{
    /// <summary>
    /// When XmlSerializer writes this enum as a root element, it uses the name OrdersStatus with no
    /// namespace.
    /// </summary>
    [System.Xml.Serialization.XmlType(AnonymousType = true)]
    [System.Xml.Serialization.XmlRoot("OrdersStatus", Namespace = "", IsNullable = false)]
    public enum CaseStatus
    {
        Opened = 0,
        Closed = 1,
        WFD = 2,
        Canceled = 3,
        Deleted = 4,
        Printed =5,
        Unprinted = 6,
        UnSpecified = 7,
        WaitingForApproval =8,
        WaitingForReview =9,
        MultiCases =11,
        ReadyToCallPhone = 12,
        ReadyToCallCustomer = 13,
        Invoiced = 14,
        Active = Opened, NewOrder = Opened, OpeningTask = Opened, CloseOrder = Closed, CloseTask = Closed,
        /// <summary>
        /// Open (18), MultiCase (22) and WaitingForApprove (24) are new values, not aliases of
        /// Opened (0), MultiCases (11) or WaitingForApproval (8).
        /// </summary>
        Archive = UnSpecified, Settled = 15, CreditCardWait = Settled, Serviced = 16, Paid_Ready_To_Track = 17,
        Open = 18, Unknown = 19, Available = 20, Ordering = 21, MultiCase = 22, WorkInProgress = 23,
        WaitingForApprove = 24
    }

}
