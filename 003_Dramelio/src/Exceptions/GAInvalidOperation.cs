/*
 * This exception type has no parameterless constructor, so creating one always requires a message
 * argument.
 */
using System;

namespace Dramelio.Exceptions
{
    public class GAInvalidOperation : ApplicationException
    {
        public GAInvalidOperation(string msg)
            : base(msg) { }
        public GAInvalidOperation(string msg, Exception innerException)
            : base(msg, innerException) { }
    }
}
