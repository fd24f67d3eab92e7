/*
 * Authorization check contract with three overloads: by type, by type and object ID, or by object
 * code and ID.
 */
using System;
using Dramelio.Data.Tools;

namespace Dramelio.Interfaces
{
    public interface IBusinessObject : IDbChanges
    {
        void AuthorizationCheck(ActionType action, Type ObjectType);
        void AuthorizationCheck(ActionType action, Type ObjectType, int ObjectID);
        void AuthorizationCheck(ActionType action, string ObjectCode, int ObjectID);
    }
}
