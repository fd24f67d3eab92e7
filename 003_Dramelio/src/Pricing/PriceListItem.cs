using System;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Inventory;

namespace Dramelio.Pricing
{
    /// <summary>
    /// The price of one item in a price list (table PriceListItems). PriceFactor is applied by
    /// CalculationType: Fixed makes it the price, the others work it on the item's base price,
    /// as the GetItemPrice procedures do. A new entry is Fixed, since the price editors enter a
    /// plain price.
    /// </summary>
    [Serializable]
    [XmlRoot("PriceListItems")]
    [DBTable("PriceListItems", new string[] { "PriceListItemID" }, "PriceListItemID")]
    public class PriceListItem : TORVARABase
    {
        private string _ItemName;

        public PriceListItem()
        {
            CalculationType = CalculationType.Fixed;
        }

        [DBField("PriceListItemID", SqlDbType.Int, false)]
        public virtual int PriceListItemID { get; set; }
        [DBField("PriceListID", SqlDbType.Int, false)]
        public virtual int PriceListID { get; set; }
        [DBField("ItemID", SqlDbType.Int, false)]
        public virtual int ItemID { get; set; }
        [DBField("MinQuantity", SqlDbType.Int, false)]
        public virtual int MinQuantity { get; set; }
        [DBField("CalculationType", SqlDbType.Int, false)]
        public virtual CalculationType CalculationType { get; set; }
        [DBField("PriceFactor", SqlDbType.Decimal, false)]
        public virtual decimal PriceFactor { get; set; }

        /// <summary>
        /// The name of the item, looked up once.
        /// </summary>
        public virtual string ItemName
        {
            get { return _ItemName ?? (_ItemName = Convert.ToString(DbTools.ExecuteScaller("Select Name from LineItems where ID=@ID", new IDataParameter[] { new SqlParameter("ID", ItemID) }, DataCon.ConnectionString))); }
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }
    }
}
