/*
 * Loads an employee's messages from the database into a list, counts their unread ones, and builds
 * and saves new, reply or forwarded messages. The constructor runs one query that selects messages
 * not flagged deleted whose IDs appear among that employee's recipient rows, optionally only
 * unread ones, newest first, and fills one Message per row. GetNewMessages asks
 * GetNewMessagesCount first and builds a collection only when that count is positive. SendMessage,
 * Reply and Forwored each build a Message, add recipients from the To list and then the optional
 * CC and BC lists, and call Save. The constructor and the three lookup methods reject an employee
 * ID of zero before any query runs.
 */
using System;
using Dramelio.Messageing;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Data;
using System.Data;
using Dramelio.Data.Tools;
using System.Collections;
using System.Xml.Serialization;
using Dramelio.Data.Extensions;

namespace Dramelio.Messageing
{
    /// <summary>
    /// These attributes let XmlSerializer write the collection under a Messages root element.
    /// </summary>
    [Serializable()]
    [XmlRoot("Messages")]
    public class MessageCollection : Dramelio.Common.GList<Message>
    {

        #region Construct
        /// <summary>
        /// UnreadOnly narrows the recipient subquery to rows with IsRead = 0, so read state is kept
        /// per recipient row, not per message.
        /// </summary>
        public MessageCollection(int EmployeeID, bool UnreadOnly)
            : base()
        {
            if (EmployeeID == 0)
            {
                throw new Exception("You cannot check for message while the EmployeeID is zero");
            }

            string sql;
            //Load Messages that relate to this employee.
            sql = " Select * from Messages where (IsDeleted = 0 or IsDeleted Is Null ) and MessageID In ";
            sql += "( select MessageID from MessageReciepents where Employeeid=" + EmployeeID;
            if (UnreadOnly)
                sql += " And IsRead =0 ";

            // The parenthesis closes the IN subquery, so the ordering applies to the outer select,
            // with the newest MessageDate first.
            sql += " ) order by MessageDate desc ";

            // The using block disposes the reader even if Fill throws; a query with no rows leaves
            // the collection empty.
            using (IDataReader reader = Dramelio.Data.Tools.DbTools.ExecuteReader(sql, null, Dramelio.Data.DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    Message m = new Message();
                    m.Fill(reader);
                    base.Add(m);
                }
            }
        }
        #endregion

        #region static methods..
        public static int GetNewMessagesCount(int EmployeeID)
        {
            if (EmployeeID == 0)
            {
                throw new Exception("You cannot check for message while the EmployeeID is zero");
            }

            // Counting distinct message IDs makes several recipient rows for the same employee and
            // message count once; deleted messages are dropped by the join condition.
            string sql = "select Count(Distinct(MR.MessageID)) from MessageReciepents MR Inner Join Messages On Messages.MessageID = MR.MessageID and (IsDeleted = 0 or IsDeleted Is Null ) where  IsRead=0 and  EmployeeID = " + EmployeeID;
            object objAll = Dramelio.Data.Tools.DbTools.ExecuteScaller(sql, null, Dramelio.Common.Services.ConnectionString);
            // Null and DBNull results both become 0 before conversion, so the method returns 0
            // when nothing matches.
            if (objAll == null)
                objAll = 0;
            var FoundCount = objAll;
            if (AConv.IsDBNull(FoundCount))
                FoundCount = 0;

            int count = FoundCount.ToInt();
            return count;
        }

        public static MessageCollection GetNewMessages(int EmployeeID)
        {
            if (EmployeeID == 0)
            {
                throw new Exception("You cannot check for message while the EmployeeID is zero");
            }

            // When the count is zero only the count query runs and null is returned, so callers
            // must handle null rather than an empty collection.
            int c = GetNewMessagesCount(EmployeeID);
            if (c > 0)
            {
                MessageCollection ml = new MessageCollection(EmployeeID, true);
                return ml;
            }
            return null;
        }

        public static MessageCollection GetMessages(int EmployeeID)
        {
            if (EmployeeID == 0)
            {
                throw new Exception("You cannot check for message while the EmployeeID is zero");
            }

            // Loads read and unread messages alike, still excluding deleted ones.
            MessageCollection ml = new MessageCollection(EmployeeID, false);
            return ml;
        }
        #endregion

        #region Tools.

        /// <summary>
        /// ToIDList is read without a null check, while CCIDList and BCIDList may be null; each
        /// entry goes through AConv.ToInt and is added in the order To, CC, BC with its recipient
        /// type.
        /// </summary>
        public static void SendMessage(int FromEmployeeID, ArrayList ToIDList, ArrayList CCIDList, ArrayList BCIDList, string Subject, string Message)
        {
            Dramelio.Messageing.Message m = new Dramelio.Messageing.Message();
            m.FromID = FromEmployeeID;
            for (int i = 0; i <= ToIDList.Count - 1; i++)
                m.Reciepents.Add(AConv.ToInt(ToIDList[i]), MessageReciepentType.Normal);
            if (CCIDList != null)
                for (int i = 0; i <= CCIDList.Count - 1; i++)
                    m.Reciepents.Add(AConv.ToInt(CCIDList[i]), MessageReciepentType.CC);

            if (BCIDList != null)
                for (int i = 0; i <= BCIDList.Count - 1; i++)
                    m.Reciepents.Add(AConv.ToInt(BCIDList[i]), MessageReciepentType.BC);

            m.Subject = Subject;
            m.MessageContent = Message;

            m.Save();
        }

        /// <summary>
        /// Builds the message with the same steps as SendMessage, differing only in setting IsReply
        /// before Save.
        /// </summary>
        public static void Reply(int MessageID, int FromEmployeeID, ArrayList ToIDList, ArrayList CCIDList, ArrayList BCIDList, string Subject, string Message)
        {
            Dramelio.Messageing.Message m = new Dramelio.Messageing.Message();
            m.FromID = FromEmployeeID;

            for (int i = 0; i <= ToIDList.Count - 1; i++)
                m.Reciepents.Add(AConv.ToInt(ToIDList[i]), MessageReciepentType.Normal);

            if (CCIDList != null)
                for (int i = 0; i <= CCIDList.Count - 1; i++)
                    m.Reciepents.Add(AConv.ToInt(CCIDList[i]), MessageReciepentType.CC);


            if (BCIDList != null)
                for (int i = 0; i <= BCIDList.Count - 1; i++)
                    m.Reciepents.Add(AConv.ToInt(BCIDList[i]), MessageReciepentType.BC);

            m.Subject = Subject;
            m.MessageContent = Message;
            m.IsReply = true;

            m.Save();
        }

        /// <summary>
        /// Builds the message with the same steps as Reply, but sets IsForwered instead of IsReply.
        /// </summary>
        public static void Forwored(int MessageID, int FromEmployeeID, ArrayList ToIDList, ArrayList CCIDList, ArrayList BCIDList, string Subject, string Message)
        {
            Dramelio.Messageing.Message m = new Dramelio.Messageing.Message();
            m.FromID = FromEmployeeID;

            for (int i = 0; i <= ToIDList.Count - 1; i++)
                m.Reciepents.Add(AConv.ToInt(ToIDList[i]), MessageReciepentType.Normal);

            if (CCIDList != null)
                for (int i = 0; i <= CCIDList.Count - 1; i++)
                    m.Reciepents.Add(AConv.ToInt(CCIDList[i]), MessageReciepentType.CC);

            if (BCIDList != null)
                for (int i = 0; i <= BCIDList.Count - 1; i++)
                    m.Reciepents.Add(AConv.ToInt(BCIDList[i]), MessageReciepentType.BC);

            m.Subject = Subject;
            m.MessageContent = Message;
            m.IsForwered = true;

            m.Save();
        }
        #endregion
    }
}
