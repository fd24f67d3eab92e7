using System;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data.Attributes;

namespace Dramelio.Pricing
{
    /// <summary>
    /// A client a price list is assigned to (table ClientPriceLists); PriceList saves these rows.
    /// </summary>
    [Serializable]
    [XmlRoot("ClientPriceLists")]
    [DBTable("ClientPriceLists", new string[] { "PriceListID", "ClientID" })]
    public class PriceListClient : TORVARABase
    {
        [DBField("PriceListID", SqlDbType.Int, false)]
        public virtual int PriceListID { get; set; }
        [DBField("ClientID", SqlDbType.Int, false)]
        public virtual int ClientID { get; set; }

        public virtual void Fill(IDataReader reader, bool CloseReader)
        {
            this.FillFields(reader);
            if (CloseReader) reader.Close();
        }
    }
}
