/*
 * Represents one guest comment row of the GuestComments table, with its ID, type, status and title
 * mapped through DB attributes. A positive ID given to the constructor loads the row at once. Each
 * instance subscribes to its own Saving event, so any save resets the cached GuestComments item.
 * Options load lazily on first access and are then kept.
 */
using System;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Companies;
using Dramelio.Common.Caching;

namespace Dramelio.Order.GuestComment
{
    [Serializable]
    [DBTable("GuestComments", new string[] { "GuestCommentID" }, "GuestCommentID", "FillPricekey")]
    [XmlRoot("GuestComment")]
    public class GuestComment : CompanyBusinessObject
    {
        public GuestComment() : this(0) { }
        public GuestComment(int guestCommentID)
        {
            MyType = CompanyObjectType.GuestComment;
            Title = "";
            // Zero, which the parameterless constructor passes, or a negative ID leaves a blank
            // object with an empty title.
            if (guestCommentID > 0)
                this.Load(guestCommentID);
            Saving += new SavingEventHandler(GuestComment_Saving);
        }
        


        [DBField("GuestCommentID", SqlDbType.Int)]
        public virtual int GuestCommentID { get; set; }
        [DBField("Type", SqlDbType.Int)]
        public virtual GuestCommentType Type { get; set; }
        [DBField("Status", SqlDbType.Int)]
        public virtual ObjectStatus Status { get; set; }
        [DBField("Title", SqlDbType.NVarChar)]
        public virtual string Title { get; set; }

        GuestCommentOptions _Options;
        public virtual GuestCommentOptions Options
        {
            get
            {
                // Options load by the GuestCommentID at first access; a later ID change does not
                // reload them.
                if (_Options != null)
                    return _Options;

                _Options = new GuestCommentOptions();
                _Options.Load(GuestCommentID);
                return _Options;
            }
            protected set
            {
                _Options = value;
            }
        }


        void GuestComment_Saving(DataCon dcon)
        {
            CacheStorage.ResetItem(CacheItemStatusType.GuestComments);
        }


        public virtual bool Load(int GuestCommentID)
        {
            // The filter text is built from an int, so it holds only digits and an optional minus
            // sign.
            return base.Load(" GuestCommentID=" + GuestCommentID);
        }


        protected internal virtual void Fill(IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
        }
    }
}
