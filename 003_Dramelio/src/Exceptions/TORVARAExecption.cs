/*
 * ApplicationException subclass with message, message-plus-inner-exception and parameterless
 * constructors, and no members of its own.
 */
using System;

namespace Dramelio.Exceptions
{
    public class TORVARAExecption : ApplicationException
    {
        public TORVARAExecption(string msg)
            : base(msg) { }
        public TORVARAExecption(string msg, Exception innerException)
            : base(msg, innerException) { }
        public TORVARAExecption() { }
    }
}
