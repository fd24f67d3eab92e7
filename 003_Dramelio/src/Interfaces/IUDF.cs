/*
 * Exposes an object's user-defined field collection, read-only.
 */
using Dramelio.UserDefinedFields;

namespace Dramelio.Interfaces
{
    public interface IUDF
    {
        UDFItemCollection Attributes { get; }
    }
}
