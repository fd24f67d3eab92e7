/*
 * Forwards each shorter call to the seven-argument ILogger.Add, filling the missing arguments with
 * defaults: object ID 0, type Unspesified, case ID 0, user ID 0 and DateTime.MinValue as the time.
 * The overload that takes userID first passes it in the sixth slot, after caseID.
 */
using System;
using Dramelio.Order;

namespace Dramelio.Logging
{
    public static class ILoggerExtension
    {
        public static void Add(this ILogger sender, string log, ActionType action) { sender.Add(log, action, 0, GADocumentType.Unspesified, 0, 0, DateTime.MinValue); }
        public static void Add(this ILogger sender, string log, ActionType action, int caseID) { sender.Add(log, action, 0, GADocumentType.Unspesified, caseID, 0, DateTime.MinValue); }
        public static void Add(this ILogger sender, string log, ActionType action, int objectID, GADocumentType objectType) { sender.Add(log, action, objectID, objectType, 0, 0, DateTime.MinValue); }
        public static void Add(this ILogger sender, string log, ActionType action, int objectID, GADocumentType objectType, int caseID) { sender.Add(log, action, objectID, objectType, caseID, 0, DateTime.MinValue); }
        /// <summary>
        /// userID is passed on in the user slot; a zero userID means the current user is
        /// recorded.
        /// </summary>
        public static void Add(this ILogger sender, int userID, string log, ActionType action, int objectID, GADocumentType objectType, int caseID, DateTime actionTime) { sender.Add(log, action, objectID, objectType, caseID, userID, actionTime); }
    }
}
