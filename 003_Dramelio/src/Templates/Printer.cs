/*
 * Printer holds no state and has no behaviour beyond a public parameterless constructor, so
 * creating one has no effect.
 */
using Dramelio.Data;
using Dramelio.Security;
using Dramelio.Common;
using Dramelio.Exceptions;
using Dramelio.Catalog;
#pragma warning disable 1591

namespace Dramelio.Templates
{
    /// <summary>
    /// Printer Class management
    /// </summary>
    /// <remarks></remarks>

    public class Printer
    {
        public Printer()
        {
        }
    }
}
#pragma warning restore 1591
