using System;
using System.ComponentModel;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Attributes;

namespace Dramelio.Order
{
    /// <summary>
    /// One note written on a case. UserName is read through the join with Employees
    /// (CaseNoteCollection.Load) and is not stored.
    /// </summary>
    [Serializable]
    [XmlRoot("CaseNote")]
    [DBTable("CaseNotes", new string[] { "ID" }, "ID")]
    public class CaseNote : TORVARABase
    {
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }
        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; set; }
        [DBField("Note", SqlDbType.VarChar, true)]
        public virtual string Note { get; set; }
        [DBField("TDate", SqlDbType.DateTime, false)]
        public virtual DateTime TDate { get; set; }
        [DBField("UserID", SqlDbType.Int, false)]
        public virtual int UserID { get; set; }
        public virtual string UserName { get; set; }

        /// <summary>
        /// Setting false takes the note's values as stored (CaseNoteCollection builds loaded notes
        /// that way).
        /// </summary>
        [Browsable(false)]
        public override bool dirty
        {
            get { return base.dirty; }
            set
            {
                base.dirty = value;
                if (!value) MarkClean();
            }
        }
    }
}
