/*
 * Sync actions, document kinds, table or order kinds, and payment statuses. GADocumentType's check
 * entries 18 to 23 carry the same numbers as CheckType. TableType mixes base codes with many
 * aliases and a sparse set of newer codes.
 */
namespace Dramelio
{
    public enum EnforceSyncAction
    {
        CreateNew = 0,
        Update = 1,
        Delete = 2
    }

    public enum GADocumentType
    {
        Unspesified = 0,
        Invoice = 1,
        OrderCase = 2,
        LineItem = 3,
        UserGroup = 4,
        Client = 5,
        Employee = 6,
        CaseItem = 7,
        Expense = 8,
        CreditMemo = 9,
        Admin = 10,
        Account = 11,
        Vendor = 12,
        Payment = 13,
        VendorBill = 14,
        Archiving = 15,
        Adjustments = 16,
        OrderComission = 17,
        PayrollPayCheck = 18,
        EmployeeCheck = 19,
        BillPaymentCheck = 20,
        VendorCheck = 21,
        AdjustmentCheck = 22,
        OtherCheck = 23,
        Deposit = 24,
        RefundCheck = 25,
        /// <summary>
        /// Adjustment aliases Adjustments (16). JournalEntry is 26 and NOTSET is 27, so the zero
        /// default is Unspesified, not NOTSET.
        /// </summary>
        Adjustment = Adjustments, JournalEntry = 26, NOTSET = 27
    }

    public enum TableType
    {
        DinnerInHouse = 0,
        Bar = 1,
        ToGo = 2,
        DinnerOutHouse = 3,
        Unspesified = 4,
        Delivery = 5,
        Custom1 = 6,
        Custom2 = 7,
        Custom3 = 8,
        // Other names the code uses for the types above, which are the ones the schema stores.
        BarTable = Bar, DineInTable = DinnerInHouse, DineOutTable = DinnerOutHouse, ToGoTable = ToGo, DeliveryTable = Delivery, Custom1Table = Custom1,
        /// <summary>
        /// New codes here are sparse: DriveThru 16, AllTableTypes 17, WholeSale 20, then Quick 25
        /// through SalesOutlet 32, each distinct. Every other name equals a base value, for example
        /// TakeOut and Carry equal ToGo (2).
        /// </summary>
        Custom2Table = Custom2, DriveThru = 16, AllTableTypes = 17, Carry = ToGo, Dine_In = DinnerInHouse, WholeSale = 20,
        TakeOut = ToGo, DeliveryCase = Delivery, InDoor = DinnerInHouse, Outdoor = DinnerOutHouse, Quick = 25, IncomingCall = 26, Retail = 27,
        None = 28, Cash = 29, EndOfDay = 30, Void = 31, SalesOutlet = 32
    }

    public enum ePaymentStatus
    {
        /// <summary>
        /// Zero, the default for an unassigned field, is Successed. Values 6 to 8 are unused.
        /// </summary>
        Successed = 0,
        Failed = 1,
        OnHold = 2,
        Voided = 3,
        HiddenToUser = 4,
        Declined = 5,
        Adjusted = 9,
        Waiting = 10,
        Refunded = 11
    }
}
