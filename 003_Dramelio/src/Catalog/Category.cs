/*
 * Maps one row of the categories table to an object that is also a financial account and a holder
 * of user-defined attribute values. The Load methods run a joined query that returns one row per
 * attribute, and Fill reads the category columns and then the rest of the reader as attributes.
 * Line items load lazily into _Items, with _items_org as a parallel list that Items_Changed keeps
 * aligned with _Items by index. Save runs in one connection: a new category first creates its
 * account and takes that account's ID, and then the base save, the attributes and the image
 * follow.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Drawing;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Common.Caching;
using Dramelio.Companies;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using System.Collections.Generic;
using Dramelio.Common.SQLS;
using Dramelio.Financial.Accounts;
using Dramelio.Interfaces;
using Dramelio.UserDefinedFields;
using Account = Dramelio.Financial.Accounts.Account;
namespace Dramelio.Catalog
{
    /// <summary>
    /// The DBTable and DBField attributes name the table, its ID key column and the column of each
    /// mapped property.
    /// </summary>
    [Serializable()]
    [XmlRoot("categories")]
    [DBTable("categories", new string[] { "ID" })]
    public class Category : CompanyBusinessObject, IBaseAccount, IGaBase, IUDF
    {
        // Passed to AccountCollection.CreateObjectAccount when Save creates the account of a new
        // category.
        const string Suffix = "CAT";
        #region Variables

        
        private Dramelio.Financial.Accounts.Account _account;
        public virtual Account Account
        {
            get
            {
               // Built from CategoryID on first read and then kept, so a read made before a new
               // category is saved keeps an account built with ID 0.
               return  _account ?? (_account = new Account(CategoryID));
            }
            protected set { _account = value; }
        }
        // Category and account share one identity: AccountName is Name, and AccountID is
        // CategoryID, which Save sets from the new account's AccountID.
        protected internal virtual string AccountName
        {
            get { return Name; }
            set { Name = value; }
        }
        public virtual int AccountID
        {
            get { return CategoryID; }
            protected set { CategoryID = value; }
        }
        // A code or name left empty on the editors is stored empty: the columns take no NULL.
        [DBField("Code", SqlDbType.VarChar, false)]
        public virtual string Code { get;  set; } = "";



        [DBField("Name", SqlDbType.VarChar, false)]
        public virtual string Name { get;  set; } = "";


        [DBField("SortOrder", SqlDbType.Int, false)]
        public virtual int SortOrder { get;  set; }


        [DBField("Type", SqlDbType.Int, false)]
        public virtual CategoryType Type { get;  set; }


        [DBField("CategoryStatus", SqlDbType.Int, false)]
        public virtual ObjectStatus Status { get;  set; }
    

        private string baseSelSQl = "";
        // Parallel list used by Items_Changed to track additions and deletions on _Items by
        // position.
        ItemsCollection _items_org;
        
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int CategoryID { get; protected set; }

        private bool loaded = false;
        public virtual ItemsCollection Items
        {
            get
            {
                // The first read fetches every item of this category (Unspesified status, no order
                // expression) and clones each into _items_org. The handler is attached only after
                // that copy, so it sees only later changes.
                if (!loaded)
                {
                    _Items = ItemsCollection.GetItems(ObjectStatus.Unspesified, CategoryID,"");
                    _items_org = new ItemsCollection();
                    for (int i = 0; i <= _Items.Count - 1; i++)
                    {
                        _items_org.Add((LineItem)_Items[i].Clone()); 
                    }
                    loaded = true;
                    _Items.ListChanged += new System.ComponentModel.ListChangedEventHandler(Items_Changed);
                }

                return _Items;
            }
            // Assigning marks the list loaded but attaches no handler and leaves _items_org as it
            // was, so changes to the assigned list are not tracked.
            set
            {
                _Items = value;
                loaded = true;
            }
        }
        private ItemsCollection _Items = new ItemsCollection();
        public virtual Image Image
        {
            get
            {
                // Uses the cached category images when that cache exists and otherwise queries the
                // database. Returns null when this category has no image.
                DbImageCollection cachedRoles = CacheStorage.GetItem<DbImageCollection>(CacheItemStatusType.CategoriesImages);
                DBImage iimage;
                if (cachedRoles == null)
                {
                    iimage = DbImageCollection.GetImage(CategoryID, DbImageType.Categories);
                }
                else
                {
                    iimage = cachedRoles.Find(CategoryID, DbImageType.Categories);
                }
                return iimage == null ? null : iimage.ToImage();
            }
        }
        public virtual byte[] ImageBytes
        {
            get
            {
                // Same lookup as Image, but returns the stored bytes without converting them.
                DbImageCollection cachedRoles = CacheStorage.GetItem<DbImageCollection>(CacheItemStatusType.CategoriesImages);
                DBImage iimage = null;
                if (cachedRoles != null)
                {
                    iimage= cachedRoles.Find(CategoryID, DbImageType.Categories); 
                }
                else
                {
                    iimage = DbImageCollection.GetImage(CategoryID, DbImageType.Categories);   
                }
                return iimage != null ? iimage.Image: null;

            }
        }
        #endregion
        #region IUDF
        internal UDFItemCollection _Attributes;
        public virtual UDFItemCollection Attributes
        {
            // Created on first read for this type's name and CategoryID on the current connection.
            get { return _Attributes ?? (_Attributes = new UDFItemCollection(this.GetType().Name, CategoryID, CurrentConnection)); }
            protected set { _Attributes = value; }
        }
        #endregion
        

        
        // Name is set before the null check, so a null name gives an empty object with no query.
        // Otherwise Load overwrites the fields from the matching row, and if no row matches, Name
        // stays as given and CategoryID stays 0.
        public Category(string CategoryName)
        {
            this.Name = CategoryName;
            if (CategoryName == null) return;

            Load(CategoryName);
        }
        public Category(int categoryID)
        {
            this.CategoryID = categoryID;
            // Load skips the query when the ID is zero or negative, leaving only the ID set.
            Load(CategoryID);
        }
        public Category()
        {
        }

        // Lets a caller fill many categories from one shared item list. Each matching item is
        // cloned twice, so _Items and _items_org hold separate instances and changes to one do not
        // show in the other.
        protected internal virtual void Fill(DataRow dr, ItemsCollection items)
        {
            this.Fill(dr);
            
            _Items = new ItemsCollection();
            _items_org = new ItemsCollection();
            foreach (LineItem l1 in items)
            {
                if (l1.CategoryID == CategoryID)
                {
                    _Items.Add((LineItem)l1.Clone());
                    _items_org.Add((LineItem)l1.Clone());
                }
            }
            loaded = true;
            _Items.ListChanged += new System.ComponentModel.ListChangedEventHandler(Items_Changed);
        }
        public virtual void Fill(DataRow reader)
        {

            // Columns are read by position: ID, Name, Code, Status, Type, SortOrder. A DBNull in
            // any of them makes its cast throw.
            this.CategoryID = (int)reader[0];
            this.Name = (string)reader[1];
            this.Code = (string)reader[2];
            this.Status = (ObjectStatus)reader[3];
            this.Type = (CategoryType)reader[4];
            this.SortOrder = (int)reader[5];
        }
        public virtual void Fill(IDataReader reader)
        {

            this.CategoryID = reader.GetInt32(0);
            this.Name = reader.GetString(1);
            this.Code = reader.GetString(2);
            this.Status = (ObjectStatus)reader.GetInt32(3);
            this.Type = (CategoryType)reader.GetInt32(4);
            this.SortOrder = reader.GetInt32(5);


            
            // More than six columns means the reader comes from the joined query of Load, with one
            // row per attribute. Fill handles the current row and then reads the remaining rows
            // itself. For example, with three attribute rows, Load reads row 1 and calls Fill
            // once, Fill consumes rows 2 and 3, and Load's next Read returns false.
            if (reader.FieldCount > 6)
            {
                try
                {
                    // The collection starts with object ID 0. Save sets ObjectCode and ObjectID
                    // before saving it.
                    Attributes = new UDFItemCollection(this.GetType().Name, 0, CurrentConnection);
                    UDFItem udfItem = null;
                    // A row with no Title has no matching UDF, because the join left it empty.
                    // Items whose UDfItemID is not positive are also skipped.
                    if (!AConv.IsDBNull(reader["Title"]))
                    {
                        udfItem = new UDFItem();
                        udfItem.FillGLB(reader);
                        if (udfItem.UDfItemID > 0)
                        {
                            Attributes.Add(udfItem);
                        }
                    }

                    while (reader.Read())
                    {
                        if (!AConv.IsDBNull(reader["Title"]))
                        {
                            udfItem = new UDFItem();
                            udfItem.FillGLB(reader);
                            if (udfItem.UDfItemID > 0)
                            {
                                Attributes.Add(udfItem);
                            }
                        }
                    }
                }
                catch (Exception)
                {
                    /* udf setings are not there - this is ok */
                }
            }

        }

        // Reads only the first four columns, so Type and SortOrder keep their previous values.
        protected internal virtual void FillGlb(IDataReader reader)
        {
            this.CategoryID = reader.GetInt32(0);
            this.Name = reader.GetString(1);
            this.Code = reader.GetString(2);
            this.Status = (ObjectStatus)reader.GetInt32(3);
        }
        private bool Load(string CategoryName)
        {
  
            // Resetting loaded and _Items makes the next Items read fetch the items for the ID
            // this load finds.
            loaded = false;
            _Items = new ItemsCollection();

            string sqlStr = "select * from categories Left Join UdfItems CA On Ca.ObjectID=categories.ID left Join UDF Da On Ca.UDFID = DA.UDFID ";
            // The ObjectCode test sits in the join condition rather than the where clause, so a
            // category with no attributes still returns one row.
            sqlStr += " And DA.ObjectCode='" + typeof(Category).Name + "'  where categories.Name=@CatName  Order By categories.SortOrder";
            SqlParameter[] pms = new SqlParameter[1] { new SqlParameter("CatName", CategoryName) };
            using (IDataReader reader = DbTools.ExecuteReader(sqlStr, pms, DataCon.ConnectionString))
            {
                while (reader.Read()) Fill(reader);
            }
            // Returns true whether or not a category matched. Callers have to check CategoryID to
            // see what was found.
            return true;
        }
        
        public virtual bool Load(int CategoryID)
        {
            bool result = false;
            loaded = false;
            _Items = new ItemsCollection();
            // An ID of zero or less returns false without querying. Any other ID returns true even
            // when no row exists.
            if (CategoryID <= 0) return result;
            string sqlStr = "select * from categories Left Join UdfItems CA On Ca.ObjectID=categories.ID left Join UDF Da On Ca.UDFID = DA.UDFID ";
            sqlStr += " And DA.ObjectCode='" + typeof(Category).Name + "'  where categories.ID=" + CategoryID + " Order By categories.SortOrder";
            using (IDataReader reader = DbTools.ExecuteReader(sqlStr, null, DataCon.ConnectionString))
            {
                while (reader.Read()) Fill(reader);
            }

            return true;
        }

        public virtual ItemsCollection GetItemsByStatus(ObjectStatus ItemStatus)
        {
            ItemsCollection filtered = new ItemsCollection();
            // Only an empty list triggers this lookup, so a category that really has no items
            // repeats it on every call.
            if (_Items != null && _Items.Count == 0)
            {
                CategoriesCollection cachedRoles = CacheStorage.GetItem<CategoriesCollection>(CacheItemStatusType.Categories);
                if (cachedRoles != null)
                {  
                    Category cat = cachedRoles.GetCategoryByID(CategoryID);
                    if (cat != null)
                    {
                        // Takes the cached category's list instance itself, so both categories
                        // share the same items. _items_org is rebuilt from clones and the handler
                        // is attached, as in the Items getter.
                        _Items = cachedRoles.GetCategoryByID(CategoryID)._Items;
                        _items_org = new ItemsCollection();
                        for (int i = 0; i <= _Items.Count - 1; i++)
                        {
                            _items_org.Add((LineItem)_Items[i].Clone());
                        }
                        loaded = true;
                        _Items.ListChanged += new System.ComponentModel.ListChangedEventHandler(Items_Changed);
                    }
                    else
                    {
                        // In this branch and the one below, loaded keeps its current value. If it
                        // is false, the Items read in the loop reloads from the database and
                        // replaces the list taken here.
                        cat = new Category(CategoryID);
                        _Items = cat.Items;
                    }

                }
                else
                {
                    Category cat = new Category(CategoryID);
                    _Items = cat.Items;
                }
            }

            // The result holds the same instances as Items, filtered by an exact match on Active
            // (Unspesified takes every item, as the other status filters do).
            foreach (LineItem item in Items)
            {
                if(ItemStatus == ObjectStatus.Unspesified || item.Active == ItemStatus)
                {
                    filtered.Add(item);
                }
            }
            return filtered;
        }
        // Like the instance overload, but it keeps nothing. With the cache present, the filtered
        // list holds the cached category's own item instances, so changes to them also change the
        // cache.
        public static ItemsCollection GetCachedItemsByStatus(ObjectStatus ItemStatus, int CategoryID)
        {
            ItemsCollection collection = new ItemsCollection();
            ItemsCollection filtered = new ItemsCollection();
            CategoriesCollection cachedRoles = CacheStorage.GetItem<CategoriesCollection>(CacheItemStatusType.Categories);
            if (cachedRoles != null)
            {
                Category cat = cachedRoles.GetCategoryByID(CategoryID);
                if (cat != null)
                {
                    collection = cachedRoles.GetCategoryByID(CategoryID)._Items;
                }
                else
                {
                    cat = new Category(CategoryID);
                    collection = cat.Items;
                }

            }
            else
            {
                Category cat = new Category(CategoryID);
                collection = cat.Items;
            }

            foreach (LineItem item in collection)
            {
                if (ItemStatus == ObjectStatus.Unspesified || item.Active == ItemStatus)
                {
                    filtered.Add(item);
                }
            }
            return filtered;
        }
        // Always queries the database through ItemsCollection.GetItems, never the cache, ordered
        // by "Name" in this overload.
        public static ItemsCollection GetItemsByStatus(ObjectStatus ItemStatus, int CategoryID)
        {
            ItemsCollection items = GetItemsByStatus(ItemStatus, "Name", CategoryID);
            return items;
        }
        public static ItemsCollection GetItemsByStatus(ObjectStatus ItemStatus, string OrderByExpr, int CategoryID)
        {
            return ItemsCollection.GetItems(ItemStatus,CategoryID, OrderByExpr);
        }

        public virtual bool Save()
        {
            return Save(null);
        }

        // A null dcn means this method opens the connection and commits, closes and disposes it
        // itself. A connection passed in is left open and uncommitted for the caller.
        public virtual bool Save(DataCon dcn)
        {
            bool SaveIt = false;

            // start new trans
            if (dcn == null)
            {
                dcn = new DataCon(DataCon.ConnectionString);
                
            }
            else
            {
                SaveIt = true;
            }
            bool isNew = CategoryID == 0;
            try
            {

                // Runs before any write, so the cached category list is reset even when the save
                // later fails.
                Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.Categories);
                // For a new category the account is created first in the same connection, and its
                // AccountID becomes CategoryID. Because CategoryID is still 0 when the arguments
                // are built, the account code text is "0-CAT".
                if (CategoryID == 0)
                {
                    // create account                    
                    Account account = AccountCollection.CreateObjectAccount(CategoryID, Suffix, Name, this.CategoryID + "-CAT",
                        DocumentType.Category, ChartAccountType.Assets, 0,
                        AccountCollection.GetDefaultAccount(ChartAccountType.Income, DocumentType.Financial).AccountID, dcn);
                    CategoryID = account.AccountID;
                }

                // Runs only after the ID is known, so a new row is written with the account's ID.
                base.Save(dcn);

                // attrs
                if (_Attributes != null)
                {
                    _Attributes.ObjectCode = GetType().Name;
                    _Attributes.ObjectID = CategoryID;
                    _Attributes.Save(dcn);
                    
                    // An "Image" attribute with a value is converted and written to the existing
                    // image record, or to a new one when none exists. A missing or null value
                    // deletes the stored image.
                    UDFItem imageuldfitem = _Attributes["Image"];
                    if (imageuldfitem != null && imageuldfitem.Value != null)
                    {
                        DBImage dbimg = DbImageCollection.GetImage(CategoryID, DbImageType.Categories);
                        if (dbimg == null) dbimg = new DBImage();
                        dbimg.ObjectID = this.CategoryID;
                        dbimg.ObjectType = DbImageType.Categories;

                        // save picture
                        dbimg.Image = DbImageCollection.ConvertImageToBinary(imageuldfitem.Value.ToString());
                        dbimg.Save(dcn);
                    }
                    else
                    {
                        // empty means remove
                        DbImageCollection.ClearItem(CategoryID, DbImageType.Categories);
                    }
                }
                
                
                
                // Only a connection this method opened is committed here.
                if (!SaveIt)
                {
                    dcn.Commit();
                }
            }
            catch (Exception)
            {
                // The rollback runs for owned and borrowed connections alike, and the exception is
                // rethrown. A new category gives back the ID of its rolled-back account.
                dcn.RollBack(); 
                if (isNew) CategoryID = 0;
                throw;
            }
            finally
            {
                if (!SaveIt)
                {
                    dcn.Close();   
                    dcn.Dispose();   
                }
            }
            // Reached only when no exception was thrown, after the commit and close.
            Dramelio.Common.Caching.CacheStorage.ResetItem(Dramelio.Common.Caching.CacheItemStatusType.Categories, true);
            return true;
        }
        // Looks in the cached category list first. When no cached list exists, the lookup fails
        // inside the try and the method falls back to the database.
        public static Category GetCategory(int CategoryID)
        {
            CategoriesCollection cachedRoles = CacheStorage.GetItem<CategoriesCollection>(CacheItemStatusType.Categories); 
            Category ck = null;
            try
            {
                ck = cachedRoles.GetCategoryByID(CategoryID);
            }
            catch (Exception) { /* not loaded in cache */}
            if (ck == null)
            {
                ck = new Category();
                ck.Load(CategoryID);
                // Load leaves CategoryID at 0 when no row matches, and that case returns null.
                if (ck.CategoryID == 0)
                {
                    return null;
                }
            }
            return ck;
        }
        // find in LineItems .. before they are committed
        public virtual LineItem GetItemByID(int ItemID)
        {
            // Checks the top-level items and one level of their Children and returns the first ID
            // match. Deeper descendants are not searched, and null means no match. Reading Items
            // here can load the list from the database.
            foreach (LineItem lineItem in Items)
            {
                if (lineItem.ID == ItemID)
                {
                    return lineItem;
                }
                foreach (LineItem  childItem in lineItem.Children)
                {
                    if (childItem.ID == ItemID)
                    {
                        return childItem;
                    }
                }
            }
            return null;
        }
        #region other virtual methods
        // Collects deleted items that had a nonzero ID.
        System.Collections.Generic.List<LineItem> _remove = new System.Collections.Generic.List<LineItem>();
        // Keeps _items_org aligned with _Items position by position. An addition appends the same
        // instance, not a clone. A deletion looks up _items_org at the removed index, because
        // _Items no longer holds that item. An item with ID 0 is not queued in _remove.
        private void Items_Changed(object sender, System.ComponentModel.ListChangedEventArgs e)
        {
            if (e.ListChangedType == System.ComponentModel.ListChangedType.ItemAdded)
            {
                _items_org.Add(_Items[e.NewIndex]);
            }
            else if (e.ListChangedType == System.ComponentModel.ListChangedType.ItemDeleted)
            {
                if (_items_org[e.NewIndex].ID != 0) _remove.Add(_items_org[e.NewIndex]);
                _items_org.RemoveAt(e.NewIndex);
            }
        }

        public override string ToString()
        {
            // For example, ID 12 named Drinks gives "12 Drinks", and ID 0 gives just the name.
            string Str = (CategoryID > 0) ? Convert.ToString(CategoryID) + " " : "";
            string ret = Str + Name;
            return ret;
        }
        #endregion

     
    }
}
