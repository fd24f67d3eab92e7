/*
 * Log sink that takes a message with action, object, case, user and time.
 */
using System;

namespace Dramelio.Logging
{
    public interface ILogger
    {
        void Add(string Log, ActionType Action, int ObjectID, GADocumentType ObjectType, int CaseID, int userId, DateTime actionTime);
    }
}
