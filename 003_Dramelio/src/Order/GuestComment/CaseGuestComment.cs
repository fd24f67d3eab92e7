/*
 * Maps one row of CaseGuestComment, which links a case to a guest comment by their IDs, to a
 * persisted object that is filled through the base class.
 */
using System;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data.Attributes;

namespace Dramelio.Order.GuestComment
{
    /// <summary>
    /// A guest comment given on a case (table CaseGuestComment).
    /// </summary>
    [Serializable]
    [XmlRoot("CaseGuestComment")]
    [DBTable("CaseGuestComment", new string[] { "CaseGuestCommentID" }, "CaseGuestCommentID")]
    public class CaseGuestComment : TORVARABase
    {
        [DBField("CaseGuestCommentID", SqlDbType.Int, false)]
        public virtual int CaseGuestCommentID { get; set; }
        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; set; }
        [DBField("GuestCommentID", SqlDbType.Int, false)]
        public virtual int GuestCommentID { get; set; }

        // Hands the reader and the CloseReader flag unchanged to the base class's Fill.
        public virtual void Fill(IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
        }
    }
}
