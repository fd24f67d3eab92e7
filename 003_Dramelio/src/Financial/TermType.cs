using Dramelio.Data;
using Dramelio.Common;

namespace Dramelio.Financial
{
    /// <summary>
    /// The members carry no explicit values, so inserting one in the middle renumbers every member
    /// after it.
    /// </summary>
    public enum TermType
    {
        InvoiceStandard,
        InvoiceDateDriver,
        CustomerMessage,
        PaymentTerm,
        ShippingTerm
    }
}
