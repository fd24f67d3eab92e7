/*
 * Message and MessageReciepent map rows of the Messages and MessageReciepents tables through their
 * DBTable and DBField attributes on top of TORVARABase. A message loads by ID, builds its
 * recipient list only when Reciepents is first read, and drops that list on every Fill so it
 * follows the row just read. Save passes itself to OnConnection when no connection is given,
 * stamps the date if it is unset, writes the message row and then writes the recipients on the
 * same connection. Delete writes only the IsDeleted column.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Model.Employees;

namespace Dramelio.Messageing
{
    /// <summary>
    /// An internal message from one employee to others (its Reciepents). Deleting only marks it
    /// deleted.
    /// </summary>
    [Serializable]
    [XmlRoot("Messages")]
    [DBTable("Messages", new string[] { "MessageID" }, "MessageID", "FillPricekey", true)]
    public class Message : TORVARABase
    {
        // Stays null until Reciepents is read; while it is null, Save leaves the recipient rows
        // alone.
        MessageReciepentCollections _reciepents;

        public Message()
        {
            Subject = "";
            MessageContent = "";
        }

        // Load runs only for a positive ID, so new Message(0) gives a blank message with empty
        // subject and content.
        public Message(int MessageID) : this()
        {
            if (MessageID > 0) Load(MessageID);
        }

        [DBField("MessageID", SqlDbType.Int, false, false)]
        public virtual int MessageID { get; protected set; }

        [DBField("FromID", SqlDbType.Int, false, false)]
        public virtual int FromID { get; set; }

        [DBField("Subject", SqlDbType.VarChar, true, false)]
        public virtual string Subject { get; set; }

        [DBField("MessageContent", SqlDbType.VarChar, true, false)]
        public virtual string MessageContent { get; set; }

        [DBField("MessageDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime MessageDate { get; set; }

        [DBField("IsReply", SqlDbType.Bit, false, false)]
        public virtual bool IsReply { get; set; }

        [DBField("IsForwered", SqlDbType.Bit, false, false)]
        public virtual bool IsForwered { get; set; }

        [DBField("IsDeleted", SqlDbType.Bit, false, false)]
        public virtual bool IsDeleted { get; set; }

        // A FromID of 0 means there is no sender yet, so an empty name is returned without calling
        // GetUserName.
        public virtual string FromEmployee { get { return FromID == 0 ? "" : EmployeeCollection.GetUserName(FromID); } }

        public virtual MessageReciepentCollections Reciepents { get { return _reciepents ?? (_reciepents = new MessageReciepentCollections(this)); } }

        public virtual bool Load(int MessageID)
        {
            // Returns what LoadRow returns, with Fill as the callback for the row that was found.
            return LoadRow(Fill, null, "Select * from Messages Where MessageID=@MessageID", new SqlParameter("MessageID", MessageID));
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            // Drops the cached list, so a message that is loaded again does not keep the
            // recipients of the row it held before.
            _reciepents = null;
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// Saves the message and its recipients in one transaction.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (dcon == null) return OnConnection(null, Save);
            // Only an unset date gets the current time, so saving the message again keeps its
            // first date.
            if (MessageDate == DateTime.MinValue) MessageDate = DateTime.Now;
            int ret = base.Save(dcon);
            // Recipients are written after the message row and on the same dcon, and only if the
            // list was created.
            if (_reciepents != null) _reciepents.Save(dcon);
            return ret;
        }

        public virtual void Delete()
        {
            // A message that was never saved has no row to mark.
            if (MessageID == 0) return;
            IsDeleted = true;
            // Only the flag column is written here, and other unsaved edits stay in memory.
            UpdateField("IsDeleted", 1);
        }
    }

    /// <summary>
    /// One recipient of a message, and whether it has read it.
    /// </summary>
    [Serializable]
    [DBTable("MessageReciepents", new string[] { "MessageReciepentID" }, "MessageReciepentID", "FillPricekey", true)]
    public class MessageReciepent : TORVARABase
    {
        [DBField("MessageReciepentID", SqlDbType.Int, false, false)]
        public virtual int MessageReciepentID { get; protected set; }

        [DBField("MessageID", SqlDbType.Int, false, false)]
        public virtual int MessageID { get; set; }

        [DBField("EmployeeID", SqlDbType.Int, false, false)]
        public virtual int EmployeeID { get; set; }

        [DBField("Type", SqlDbType.Int, false, false)]
        public virtual MessageReciepentType Type { get; set; }

        [DBField("IsRead", SqlDbType.Bit, false, false)]
        public virtual bool IsRead { get; set; }

        // A null name from GetUserName is shown as an empty string.
        public virtual string ToEmployee { get { return EmployeeCollection.GetUserName(EmployeeID) ?? ""; } }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
        }
    }
}
