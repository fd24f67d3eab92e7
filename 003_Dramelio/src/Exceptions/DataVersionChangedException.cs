/*
 * Adds no state; its constructors just pass the message and inner exception on to
 * ApplicationException.
 */
using System;

namespace Dramelio.Exceptions
{
    public class DataVersionChangedException : ApplicationException
    {
        public DataVersionChangedException(string msg)
            : base(msg) {}
        public DataVersionChangedException(string msg, Exception innerException)
            : base(msg, innerException) { }
        /// <summary>
        /// Without arguments, the base class supplies its default message.
        /// </summary>
        public DataVersionChangedException() { }
    }
}
