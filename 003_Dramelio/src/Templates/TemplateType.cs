/*
 * Kinds of template, numbered 0 to 7 by declaration order, with Common (0) as the default.
 */
namespace Dramelio.Templates
{
    public enum TemplateType
    {
        Common,
        InvoiceCoverPage,
        InvoiceBody,
        InvoiceFull,
        InvoiceWithHeader,
        OnlineCaseNotificationEmail,
        ItemStationReciept,
        Html
    }
}
