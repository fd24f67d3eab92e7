/*
 * Supplies an IToken whose Login overloads and IsAuthorized are virtual but all throw
 * NotSupportedException, so a usable token must override them.
 */
using System;
using Dramelio.API.Interfaces;
using Dramelio.API.Common;
namespace Dramelio.API.Common
{
    /// <summary>
    /// Implements a default token
    /// </summary>
    public class DefaultToken : IToken
    {
        /// <summary>
        /// Nothing in this class assigns the private setters, so both IDs read as zero unless a
        /// subclass overrides the property.
        /// </summary>
        public virtual int CurrentCompanyID {get;private set;}
        public virtual int UserID { get; private set; }
        public virtual  void Login(int code)
        {
            throw new NotSupportedException();
        }
        public virtual  void Login(string userName, string password)
        {
            throw new NotSupportedException();
        }
        public virtual bool IsAuthorized(ActionType open, string name)
        {
            throw new NotSupportedException();
        }
    }
}
