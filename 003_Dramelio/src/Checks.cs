/*
 * Check kinds and check statuses. CheckType codes 18 to 23 carry the same numbers as the check
 * entries of GADocumentType. BillPayment aliases BillPaymentCheck, and Notset is -1.
 */
namespace Dramelio
{
    public enum CheckType
    {
        PayrollPayCheck =18,

        EmployeeCheck =19,

        BillPaymentCheck =20,

        VendorCheck=21,

        AdjustmentCheck=22,
        
        OtherCheck=23,
        
        Notset =-1,
        BillPayment = BillPaymentCheck, RecievePayment = 28, SendPayment = 29, Check = 30

    }

    public enum CheckStatus
    {
        Normal=24,
        Stoped = 25,
        Proceeded = 26,
        Canceled = 27,
        SystemAdjustment =28
    }
}
