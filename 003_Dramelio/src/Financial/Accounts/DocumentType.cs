/*
 * Kinds of document, numbered 0 to 17 with no gaps. 0 is Invalid, so a default-initialised field
 * reads as Invalid.
 */
namespace Dramelio.Financial.Accounts
{
    public enum DocumentType
    {
        Invalid =0,
        Company = 1,
        Financial =2,
        Bank =3,
        CreditCard =4,
        KitItem = 5,
        InventoryItem=6,
        NonInventoryItem=7,
        ServiceItem = 8,
        Customer = 9,
        Vendor =10,
        TaxVendor =11,
        JobCase =12,
        Employee = 13,
        Category =14,
        Check =15,
        eCheck =16,
        Payment = 17
    }

}
