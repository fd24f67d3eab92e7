/*
 * Holds one option row of the GuestCommentOption table, tied to its parent comment through the
 * GuestCommentID column. Title starts as an empty string rather than null.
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
    [XmlRoot("GuestCommentOption")]
    [DBTable("GuestCommentOption", new string[] { "GuestCommentOptionID" }, "GuestCommentOptionID", "FillPricekey")]
    public class GuestCommentOption : GaBase
    {
        public GuestCommentOption()
        {
            Title = "";
        }
        [DBField("GuestCommentOptionID", SqlDbType.Int)]
        public virtual int GuestCommentOptionID { get; set; }
        [DBField("Title", SqlDbType.NVarChar)]
        public virtual string Title { get; set; }
        [DBField("GuestCommentID", SqlDbType.Int, true)]
        public virtual int GuestCommentID { get; set; }
        // Only forwards to the base Fill and passes CloseReader on unchanged.
        protected internal virtual void Fill(IDataReader reader, bool CloseReader)
        {
            base.Fill(reader, CloseReader);
        }
    }
}
