/*
 * Export formats for templates, where HTML is 0 and so is the default value.
 */
namespace Dramelio.Templates
{
    public enum TemplateExportType
    {
        HTML,
        PDF
    }
}
