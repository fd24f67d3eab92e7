/*
 * Shared status and type codes. ObjectStatus is the filter that ILineItemService.GetItemsByStatus
 * takes. Most of these enums begin at 0, so an unassigned field takes the first member, such as
 * Active, Billing or Client.
 */
using Dramelio.Common;

namespace Dramelio.Common
{
    public enum ObjectStatus
    {
        Active = 0,
        InActive = 1,
        OnHold,
        Voided,
        HiddenToUser,
        SystemItem,
        Unspesified = 6,
        Deleted = 7,
        /// <summary>
        /// All, Unknown and Unspesified are all 6, so a status filter of All cannot be told apart
        /// from an unset status. NotSet starts new codes at 8 and they run to 14.
        /// </summary>
        All = Unspesified, Unknown = Unspesified, Hold = OnHold, NotActive = InActive, NotSet = 8, Fired = 9,
        Available = 10, Suspended = 11, Terminated = 12, CorrectionInvoice = 13, CorrectionPayment = 14
    }
    public enum DbImageType
    {
        DefaultTables = 0,
        Tables = 1,
        LineItems = 2,
        Categories = 3,
        SalesItem = LineItems, Thumbnail = Categories
    }

    public enum AddressType
    {
        Billing = 0,
        Shipping = 1,
        /// <summary>
        /// Value 2 is unused, and Business equals CompanyAddress (6).
        /// </summary>
        General = 3,
        Office = 4,
        Home = 5,
        CompanyAddress = 6, Business = CompanyAddress
    }
    public enum NotificationType
    {
        SystemError = 0,
        SyncError = 1,
        Normal = 2
    }

    public enum ContactInfoType
    {
        Client = 0,
        ClientUser = 1,
        CreditCard = 2,
        Candidate = 3,
        Employee = 4,
        TaxAgency = 5,
        WareHouse = 6,
        Vendor = 7,
        Check = 8,
        Company = 9,
        ApplicationCompany = 10,
        ReservationClient = 11,
        GiftCard =12,
        CompanyInfo = 13, Business = CompanyInfo, Customer = Client, Supplier = Vendor, Contact = 14, Shipper = 15

    }

    public enum ContactInfoGenderType
    {
        Unspsified = 0,
        Male = 1,
        Female = 2
    }
    public enum CancelObjectType
    {
        CaseItem = 0,
        JobCase = 1,
        InvoiceCode = 2
    }
}
