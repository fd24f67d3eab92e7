/*
 * Holds line-break and tab strings; vbCrLf is a bare newline.
 */
namespace Dramelio.Common
{
    public class Constants
    {
        public const string vbCrLf = "\n";
        public const string vbTab = "\t";

    }
}
