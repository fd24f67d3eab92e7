using System;
using System.Data;
using System.Data.SqlClient;
using Dramelio.Catalog;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Clients
{
    /// <summary>
    /// An item sold to one client at a price of its own (a row of ClientLineItems). As
    /// ItemsCollection.SaveClientSpssecialItems writes it, CreatorID holds the sub-item and
    /// BasePrice the client's price.
    /// </summary>
    [Serializable]
    public class ClientLineLineItem : LineItem
    {
    }

    /// <summary>
    /// The special items of one client (Client.SpecialItems), saved by
    /// ItemsCollection.SaveClientSpssecialItems.
    /// </summary>
    [Serializable]
    public class ClientLineItemCollection : ItemsCollection
    {
        public ClientLineItemCollection(int ClientID)
        {
            this.ClientID = ClientID;
            // A new client (ID 0) has no special items yet.
            if (ClientID == 0) return;
            using (IDataReader reader = DbTools.ExecuteReader("Select LineItems.* , CLI.SubItemID ClientSubItemID , CLI.Price ClientPrice from ClientLineItems CLI Inner Join LineItems On LineItems.ID = CLI.LineItemID where CLI.ClientID=@ClientID",
                new IDataParameter[] { new SqlParameter("ClientID", ClientID) }, DataCon.ConnectionString))
                while (reader.Read())
                {
                    ClientLineLineItem item = new ClientLineLineItem();
                    item.Fill(reader);
                    item.CreatorID = AConv.ToInt(reader["ClientSubItemID"]);
                    item.BasePrice = AConv.ToDecimal(reader["ClientPrice"]);
                    Add(item);
                }
        }

        /// <summary>
        /// Writes the list again as the client's special items, on the caller's connection.
        /// </summary>
        public void Save(DataCon dcon, int ClientID)
        {
            this.ClientID = ClientID;
            DbTools.ExecuteNonQuery("Delete From ClientLineItems where ClientID=@ClientID", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter("ClientID", ClientID) }, dcon);
            foreach (LineItem item in this)
                DbTools.ExecuteNonQuery("Insert Into ClientLineItems (ClientID , LineItemID , SubItemID , Price) Values (@ClientID , @LineItemID , @SubItemID , @Price)", DataCon.ConnectionString,
                    new IDataParameter[] { new SqlParameter("ClientID", ClientID), new SqlParameter("LineItemID", item.ID),
                        new SqlParameter("SubItemID", item.CreatorID), new SqlParameter("Price", item.BasePrice) }, dcon);
        }
    }
}
