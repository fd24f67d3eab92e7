using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;
using Dramelio.Interfaces;
using Dramelio.Inventory;
using Dramelio.Sync;
using Dramelio.UserDefinedFields;

namespace Dramelio.Catalog
{
    /// <summary>
    /// An item of the menu (table LineItems). Like categories and sub-items, an item owns a row
    /// of Accounts whose AccountID is the item's ID, made when the item is first saved. Children
    /// are the items linked under it in LineItemsRelations; SItems its sub-items (sizes, options).
    /// </summary>
    [Serializable]
    [XmlRoot("LineItems")]
    [DBTable("LineItems", new string[] { "ID" }, "", true)]
    public class LineItem : SyncListBASE, ILineItem, IGaBase
    {
        private const string Suffix = "LI";

        private SubItemCollection _SItems;
        private ItemsCollection _Children;
        private LineItemRecieptCollection _Reciepts;
        private Category _Category;
        private Account _account;
        internal UDFItemCollection _Attributes;

        public LineItem()
        {
            Name = "";
            Code = "";
            Description = "";
            AccountNumber = "";
            MarketingText = "";
            MarketingNotes = "";
        }

        public LineItem(int ItemID) : this(ItemID, true)
        {
        }

        /// <summary>
        /// With load false, or an ID of 0, only the ID is set.
        /// </summary>
        public LineItem(int ItemID, bool load) : this()
        {
            ID = ItemID;
            if (load && ItemID > 0) Load(ItemID);
        }

        #region Fields
        [DBField("ID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int ID { get; set; }

        [DBField("Name", SqlDbType.VarChar, false)]
        public virtual string Name { get; set; }

        [DBField("Code", SqlDbType.VarChar, true)]
        public virtual string Code { get; set; }

        [DBField("Description", SqlDbType.VarChar, true)]
        public virtual string Description { get; set; }

        [DBField("Type", SqlDbType.Int, false)]
        public virtual LineItemType Type { get; set; }

        [DBField("Active", SqlDbType.Int, false)]
        public virtual ObjectStatus Active { get; set; }

        [DBField("CategoryID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int CategoryID
        {
            get { return _CategoryID; }
            set
            {
                if (_CategoryID != value) _Category = null;
                _CategoryID = value;
            }
        }
        private int _CategoryID;

        [DBField("BasePrice", SqlDbType.Decimal, false)]
        public virtual decimal BasePrice { get; set; }

        [DBField("UnitCost", SqlDbType.Decimal, false)]
        public virtual decimal UnitCost { get; set; }

        [DBField("UnitMeasureID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int UnitMeasureID { get; set; }

        [DBField("DefaultSubItemID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int DefaultSubItemID { get; set; }

        [DBField("CostAccountID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int CostAccountID { get; set; }

        [DBField("CreatorID", SqlDbType.Int, true)]
        [Browsable(false)]
        public virtual int CreatorID { get; set; }

        [DBField("SortOrder", SqlDbType.Int, false)]
        public virtual int SortOrder { get; set; }

        [DBField("Account", SqlDbType.VarChar, true)]
        public virtual string AccountNumber { get; set; }

        [DBField("MarketingText", SqlDbType.VarChar, true)]
        public virtual string MarketingText { get; set; }

        [DBField("MarketingNotes", SqlDbType.VarChar, true)]
        public virtual string MarketingNotes { get; set; }

        [DBField("ReorderQty", SqlDbType.Int, false)]
        public virtual int ReorderQTY { get; set; }

        /// <summary>
        /// The item's ListID in the accounting program, once synced.
        /// </summary>
        [DBField("ListID", SqlDbType.VarChar, true)]
        public virtual string ListID { get; set; }

        /// <summary>
        /// The price as a share of the sold item's price, for items sold that way (QuickBooks
        /// price percent).
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual decimal PricePercent { get; set; }
        #endregion

        #region Properties
        /// <summary>
        /// The item's status, kept in the Active column.
        /// </summary>
        [Browsable(false)]
        public virtual ObjectStatus Status
        {
            get { return Active; }
            set { Active = value; }
        }

        [Browsable(false)]
        public virtual bool IsDirty
        {
            get { return dirty; }
        }

        [Browsable(false)]
        public virtual Account Account
        {
            // The item's ID is the ID of its account.
            get { return _account ?? (_account = new Account(ID)); }
        }

        [Browsable(false)]
        public virtual Category Category
        {
            get
            {
                if (_Category == null && CategoryID > 0) _Category = new Category(CategoryID);
                return _Category;
            }
        }

        [Browsable(false)]
        public virtual UDFItemCollection Attributes
        {
            get { return _Attributes ?? (_Attributes = new UDFItemCollection(typeof(LineItem).Name, ID, CurrentConnection)); }
        }

        /// <summary>
        /// The unit the item is counted in (GetPreferedUnitMeasre), read once.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual UnitMeasure UOM
        {
            get { return _UOM ?? (_UOM = GetPreferedUnitMeasre(ID)); }
        }
        [NonSerialized]
        private UnitMeasure _UOM;

        [Browsable(false)]
        public virtual SubItemCollection SItems
        {
            get
            {
                if (_SItems == null)
                {
                    _SItems = new SubItemCollection(this);
                    if (ID > 0) _SItems.Load(ID);
                }
                return _SItems;
            }
        }

        /// <summary>
        /// The items linked under this one in LineItemsRelations.
        /// </summary>
        [Browsable(false)]
        public virtual ItemsCollection Children
        {
            get
            {
                if (_Children == null)
                {
                    _Children = new ItemsCollection();
                    if (ID > 0) _Children.Load(ID);
                }
                return _Children;
            }
        }

        [Browsable(false)]
        public virtual bool HasChildren
        {
            get { return Children.Count > 0; }
        }

        /// <summary>
        /// True when the item is linked under another item.
        /// </summary>
        [Browsable(false)]
        public virtual bool IsChild
        {
            get
            {
                return ID > 0 && AConv.ToInt(DbTools.ExecuteScaller("Select Count(*) from LineItemsRelations where ChildLineItemID=@ID",
                    new IDataParameter[] { new SqlParameter("ID", ID) }, DataCon.ConnectionString)) > 0;
            }
        }

        /// <summary>
        /// The stock items used up when one of this item is sold.
        /// </summary>
        [Browsable(false)]
        public virtual LineItemRecieptCollection RecieptCollection
        {
            get { return _Reciepts ?? (_Reciepts = new LineItemRecieptCollection(this)); }
        }
        #endregion

        #region Stations
        /// <summary>
        /// The first station the item is sent to, or 0.
        /// </summary>
        public virtual int GetStationID()
        {
            int[] ids = GetStationsID();
            return ids.Length > 0 ? ids[0] : 0;
        }

        public virtual int[] GetStationsID()
        {
            List<int> ids = new List<int>();
            if (ID == 0) return ids.ToArray();
            using (IDataReader reader = DbTools.ExecuteReader("Select StationID from LineItemsStations where LineItemID=@ID",
                new IDataParameter[] { new SqlParameter("ID", ID) }, DataCon.ConnectionString))
                while (reader.Read())
                    ids.Add(reader.GetInt32(0));
            return ids.ToArray();
        }
        #endregion

        #region Static services
        public static int GetCategoryID(int ItemID)
        {
            return AConv.ToInt(DbTools.ExecuteScaller("Select CategoryID from LineItems where ID=@ID",
                new IDataParameter[] { new SqlParameter("ID", ItemID) }, DataCon.ConnectionString));
        }

        /// <summary>
        /// The ID of the item with this name, or 0.
        /// </summary>
        public static int GetItemID(string ItemName)
        {
            return AConv.ToInt(DbTools.ExecuteScaller("Select ID from LineItems where Name=@Name",
                new IDataParameter[] { new SqlParameter("Name", ItemName ?? "") }, DataCon.ConnectionString));
        }

        /// <summary>
        /// The quantity on hand in all warehouses (warehouse 0), as the GetItemInventoryCount
        /// function counts it.
        /// </summary>
        public static decimal GetItemBalance(int ItemID)
        {
            return AConv.ToDecimal(DbTools.ExecuteScaller("Select dbo.GetItemInventoryCount(@ItemID, 0)",
                new IDataParameter[] { new SqlParameter("ItemID", ItemID) }, DataCon.ConnectionString));
        }

        /// <summary>
        /// The unit the item is counted in: its own, else the default unit measure.
        /// </summary>
        public static int GetPreferedUnitMeasreID(int ItemID)
        {
            int id = AConv.ToInt(DbTools.ExecuteScaller("Select UnitMeasureID from LineItems where ID=@ID",
                new IDataParameter[] { new SqlParameter("ID", ItemID) }, DataCon.ConnectionString));
            return id > 0 ? id : UnitMeasures.GetDefaultMeauserID();
        }

        public static UnitMeasure GetPreferedUnitMeasre(int ItemID)
        {
            int id = GetPreferedUnitMeasreID(ItemID);
            return new UnitMeasure(id);
        }
        #endregion

        #region Data access
        public virtual bool Load(int ItemID)
        {
            bool found = LoadRow(Fill, null, "Select * from LineItems where ID=@ID", new SqlParameter("ID", ItemID));
            _SItems = null;
            _Children = null;
            _Reciepts = null;
            _Attributes = null;
            _account = null;
            return found;
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }

        public virtual void Fill(DataRow row)
        {
            base.Fill(row);
        }

        /// <summary>
        /// Fills the item and, from the tables loaded beside it for a whole menu, its child items
        /// (relations: rows of LineItems with ParentLineItemID), its attributes (UDF items by
        /// ObjectID) and its sub-items (rows of SubItems by LineItemID, in SubItem's column order).
        /// The fourth table is the sub-items cache of the same menu and is not needed here.
        /// </summary>
        public virtual void Fill(DataRow row, DataTable relations, DataTable udfItems, DataTable subItemsCache, DataTable subItems)
        {
            Fill(row);
            _Children = new ItemsCollection();
            if (relations != null && relations.Columns.Contains("ParentLineItemID"))
                foreach (DataRow r in relations.Rows)
                    if (AConv.ToInt(r["ParentLineItemID"]) == ID)
                    {
                        LineItem child = new LineItem();
                        child.Fill(r);
                        _Children.Add(child);
                    }
            _Attributes = new UDFItemCollection(typeof(LineItem).Name, 0, CurrentConnection);
            _Attributes.ObjectID = ID;
            if (udfItems != null && udfItems.Columns.Contains("ObjectID"))
                foreach (DataRow r in udfItems.Rows)
                    if (AConv.ToInt(r["ObjectID"]) == ID)
                    {
                        UDFItem udf = new UDFItem();
                        udf.FillGLB(r);
                        _Attributes.Add(udf);
                    }
            _SItems = new SubItemCollection(this);
            if (subItems != null && subItems.Columns.Contains("LineItemID"))
                foreach (DataRow r in subItems.Rows)
                    if (AConv.ToInt(r["LineItemID"]) == ID)
                    {
                        SubItem si = new SubItem(_SItems);
                        si.Fill(r);
                        _SItems.Add(si);
                    }
            MarkClean();
        }

        public virtual int Save()
        {
            return Save((DataCon)null);
        }

        /// <summary>
        /// Saves the item and sends it to exactly the stations listed ("3,7"; "" for none).
        /// </summary>
        public virtual int Save(string Stations)
        {
            int result = Save();
            DbTools.ExecuteNonQuery("Delete from LineItemsStations where LineItemID=@ID", DataCon.ConnectionString, new IDataParameter[] { new SqlParameter("ID", ID) });
            foreach (string station in (Stations ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries))
                DbTools.ExecuteNonQuery("Insert Into LineItemsStations (LineItemID,StationID) Values(@ID,@StationID)", DataCon.ConnectionString,
                    new IDataParameter[] { new SqlParameter("ID", ID), new SqlParameter("StationID", AConv.ToInt(station)) });
            return result;
        }

        /// <summary>
        /// A new item first gets its account, whose ID it takes, then its row; sub-items, stock
        /// receipts, attributes and child links are saved in the same transaction.
        /// </summary>
        public override int Save(DataCon dcn)
        {
            try
            {
                BeginDbTxn(ref dcn);
                if (ID == 0)
                {
                    DocumentType docType;
                    switch (Type)
                    {
                        case LineItemType.InventoryItem: docType = DocumentType.InventoryItem; break;
                        case LineItemType.NonInventoryItem: docType = DocumentType.NonInventoryItem; break;
                        case LineItemType.ItemKit: docType = DocumentType.KitItem; break;
                        default: docType = DocumentType.ServiceItem; break;
                    }
                    int parentAccount = CategoryID > 0 ? CategoryID : AccountCollection.GetDefaultAccount(ChartAccountType.Income, DocumentType.Financial).AccountID;
                    ID = AccountCollection.CreateObjectAccount(0, Suffix, Name, Name, docType, ChartAccountType.Income, 0, parentAccount, dcn).AccountID;
                }
                if (dirty) base.Save(dcn);
                if (_SItems != null) _SItems.Save(ID, dcn);
                if (_Reciepts != null)
                {
                    foreach (LineItemReciept reciept in _Reciepts) reciept.ParentLineItemID = ID;
                    _Reciepts.Save(dcn);
                }
                if (_Attributes != null)
                {
                    _Attributes.ObjectCode = typeof(LineItem).Name;
                    _Attributes.ObjectID = ID;
                    _Attributes.Save(dcn);
                }
                if (_Children != null && _Children.IsDirty) _Children.Save(ID, dcn);
                CommitDbTxn();
            }
            catch (Exception ex)
            {
                RollBackDbTxn(ex);
                throw;
            }
            finally
            {
                EndDbTxn();
            }
            return 1;
        }

        /// <summary>
        /// Takes the item off sale without deleting it.
        /// </summary>
        public virtual void Deactivate()
        {
            Active = ObjectStatus.InActive;
            Save();
        }

        public virtual void Delete()
        {
            Delete(null, "");
        }
        #endregion
    }
}
