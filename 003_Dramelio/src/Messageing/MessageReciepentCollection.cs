/*
 * Holds the recipients of one message and ties them to the parent's MessageID. Recipients are
 * loaded from MessageReciepents when the parent already has an ID, added by employee and type, and
 * saved through a caller's DataCon.
 */
using System;
using System.Data;
using System.Collections.Generic;
using Dramelio.Common;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Messageing
{
    [Serializable]
    [XmlRoot("MessageContent")]
    public class MessageReciepentCollections: GList<MessageReciepent>
    {
        private Message _Parent;
        public MessageReciepentCollections(Message Msg)
        {
            _Parent = Msg;
            // A message whose ID is not yet positive starts with an empty list and no query.
            if (Msg.MessageID > 0)
                Load(Msg.MessageID);
        }

        public Message Parent
        {
            get
            {
                return _Parent;
            }
        }
        public void Add(int EmployeeID, MessageReciepentType type)
        {
            MessageReciepent m = new MessageReciepent();
            m.MessageID = _Parent.MessageID;
            m.EmployeeID = EmployeeID;
            m.Type = type;
            this.Add(m);
        }
        public void Load(int MessageID)
        {
            String Sql = "select * from MessageReciepents where MessageID = "+MessageID;
            // Clearing first means a reload replaces the list rather than appending duplicates.
            this.Clear();
            using(IDataReader dr = DbTools.ExecuteReader(Sql, null, DataCon.ConnectionString))
            while (dr.Read())
            {
                MessageReciepent m=new MessageReciepent();
                m.Fill(dr);
                this.Add(m);
            }
        }
        public void Save(DataCon Dcon)
        {
            foreach (MessageReciepent r in this)
            {
                // Copying the parent's ID at save time gives recipients added before the message
                // had an ID the ID it holds now.
                r.MessageID = this._Parent.MessageID;
                r.Save(Dcon);
            }
        }

        public override string ToString()
        {
            string toEmployees= "";
            foreach (MessageReciepent reciepent in this)
            {
                // The check is a substring search over the text built so far, so a name contained
                // in an earlier entry, such as "Ann" after "<Anna>;", is not added again.
                if (toEmployees.IndexOf(reciepent.ToEmployee) == -1)
                {
                    toEmployees += "<" + reciepent.ToEmployee + ">;";
                }
            }
            return toEmployees;
        }
    }

    public static class MessageReciepentsExtension
    {
        /// <summary>
        /// Lets any recipient collection take a recipient with an explicit message ID instead of
        /// one taken from a parent.
        /// </summary>
        public static void Add(this ICollection<MessageReciepent> sender, int messageId, int employeeId, MessageReciepentType type)
        {
            MessageReciepent m = new MessageReciepent();
            m.MessageID =messageId;
            m.EmployeeID = employeeId;
            m.Type = type;
            sender.Add(m);
        }
    }
}
