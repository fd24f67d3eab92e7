/*
 * Builds a bindable list of catalog categories from database queries or from an XML document, and
 * answers lookups over those categories and their line items. Load runs a joined query that
 * returns one row per category and attribute pair, and folds consecutive rows with the same first
 * column into a single category holding its attribute list. LoadLight makes one category per row
 * with no attributes. GetAll reads a base query into a DataTable and fills each category from its
 * row plus one item list shared by every row. Both Load variants clear the list first, and
 * GetItemType searches the cached categories rather than this instance.
 */
using System;
using System.Data;
using System.Linq;
using System.Xml.Serialization;
using System.ComponentModel;
using Dramelio.Security;
using Dramelio.Data;
using Dramelio.Data.Common;
using Dramelio.UserDefinedFields;
using Dramelio.Common.Caching;
using Dramelio.Common;
using Dramelio.Common.SQLS;
using Dramelio.Data.Tools;
namespace Dramelio.Catalog
{
    [Serializable]
    [XmlRoot("CategoriesCollection")]
    public class CategoriesCollection : GBindingList<Category>
    {
        /// <summary>
        /// Loads every category with no filter, ordered by the name column.
        /// </summary>
        public void   Load()
        {
            this.Load("", "name");
        }

        public void Load(ObjectStatus CategoryStatus)
        {
            // Filters on the integer value of the status and orders by Categories.SortOrder, then
            // by the first selected column.
            this.Load(" CategoryStatus = " + (int)CategoryStatus, "Categories.SortOrder, 1");
        }

        public void Load(string Condition, string OrderBy)
        {
            this.Clear();
            string sql = null;
            sql = Sqls.GetIt(SQPE.CategoriesJoined);
            if (!string.IsNullOrEmpty(Condition))
            {
                // The condition is inserted verbatim right after the base query text, with no
                // separator added before Where.
                sql += "Where " + Condition;
            }
            if (!string.IsNullOrEmpty(OrderBy))
            {
                sql += " order By " + OrderBy;
            }
            // Holds the ID of the category being built; -1 makes the first row always start a new
            // category. Grouping depends on all rows of one category arriving next to each other,
            // otherwise that category is added again as a separate entry.
            int lastCAt = -1;
            Category lastCat = null;
            UDFItem att = null;
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                    if (lastCAt != reader.GetInt32(0))
                    {
                        lastCAt = reader.GetInt32(0);
                        lastCat = new Category();
                        lastCat.FillGlb(reader);
                        // Each new category gets a fresh attribute collection before its first
                        // row's attribute can be added to it.
                        lastCat._Attributes = new UDFItemCollection(this.GetType().Name, 0, this.CurrentConnection);
                        att = new UDFItem();
                        att.FillGLB(reader);
                        // A row whose attribute ID is zero or less still yields the category but
                        // contributes no attribute.
                        if (att.UDfItemID > 0)
                        {
                            lastCat._Attributes.Add(att);
                        }
                        this.Add(lastCat);
                    }
                    else
                    {
                        // A further row for the current category only adds its attribute; the
                        // category fields were already filled from the first row.
                        att = new UDFItem();
                        att.FillGLB(reader);
                        if (att.UDfItemID > 0)
                        {
                            lastCat._Attributes.Add(att);
                        }
                    }



                }
            }
        }


        /// <summary>
        /// Flat variant: no grouping by ID and no attribute collection, so each row becomes its own
        /// category through Fill rather than FillGlb.
        /// </summary>
        public void LoadLight(string Condition, string OrderBy)
        {
            this.Clear();
            string sql = null;
            sql = Sqls.GetIt(SQPE.CategoriesJoinedLight);
            if (!string.IsNullOrEmpty(Condition))
            {
                sql += "Where " + Condition;
            }
            if (!string.IsNullOrEmpty(OrderBy))
            {
                sql += " order By " + OrderBy;
            }
           
            using (IDataReader reader = DbTools.ExecuteReader(sql, null, DataCon.ConnectionString))
            {
                while (reader.Read())
                {
                        Category lastCat = new Category();
                        lastCat.Fill(reader);
                        this.Add(lastCat);
                }
            }
        }

        #region xmlfile
       
        public static CategoriesCollection LoadFromXMl(string XmlPath)
        {
          return (CategoriesCollection)WindowsTools.LoadFromDocumentFormat(null, XmlPath, typeof(CategoriesCollection));
        }
        #endregion
        #region helpers

        /// <summary>
        /// Scans categories in list order and their items in turn, returning the first matching
        /// description, or an empty string when no item has that ID.
        /// </summary>
        public string GetItemDescription(int ItemID)
        {
            foreach (Category cat in this)
            {
                foreach (LineItem item in cat.Items)
                {
                    if (item.ID == ItemID)
                    {
                        return item.Description;
                    }
                }
            }
            return "";

        }
        /// <summary>
        /// Reads the cached categories, not this instance. Any exception while reading or scanning
        /// the cache yields Unspesified, the same result as an ID that is not found.
        /// </summary>
        public static LineItemType GetItemType(int ItemID)
        {
            try
            {

                foreach (Category category in CacheStorage.GetItem<CategoriesCollection>(CacheItemStatusType.Categories))
                {
                    LineItem li = category.Items.FirstOrDefault(m => m.ID == ItemID);

                    if (li != null)
                    {
                        return li.Type;
                    }
                }


                return LineItemType.Unspesified;

            }
            catch (Exception ex)
            {
                return LineItemType.Unspesified;
            }


        }

        /// <summary>
        /// Delegates to each category's own lookup and returns the first non-null result, or null
        /// when no category holds the item.
        /// </summary>
        public LineItem GetItemByID(int ItemID)
        {
            foreach (Category category in this)
            {
                LineItem l = category.GetItemByID(ItemID);
                if (l != null)
                {
                    return l;
                }
            }
            return null;
        }


        /// <summary>
        /// Linear scan by ID; returns the first match or null.
        /// </summary>
        public Category GetCategoryByID(int CategoryID)
        {
            foreach (Category cat in this)
            {
                if (cat.CategoryID == CategoryID)
                {
                    return cat;
                }
            }


            return null;

        }

        /// <summary>
        /// Adds what Clone returns rather than the same Category instance; the result is empty when
        /// no category has the type.
        /// </summary>
        public CategoriesCollection GetCategoriesByType(CategoryType type)
        {
            CategoriesCollection result = new CategoriesCollection();
            foreach (Category cat in this)
            {
                if (cat.Type == type)
                {
                    result.Add((Category)cat.Clone());
                }
            }
            return result;
        }
        #endregion

        public void SaveToXml(string XmlPath)
        {
            WindowsTools.SaveToDocumentFormat(this, null, XmlPath, this.GetType());

        }



        /// <summary>
        /// Example: ActiveOnly true with a type other than Both gives "CategoryStatus = &lt;active
        /// value&gt; and    Type = &lt;type value&gt;"; Both adds no type filter, and false with
        /// Both adds no where clause. Reads through Services.ConnectionString, unlike Load, which
        /// uses DataCon.ConnectionString.
        /// </summary>
        public static CategoriesCollection GetAll(bool ActiveOnly, CategoryType CatType)
        {
            DataTable datatable = new DataTable();
            CategoriesCollection categories = new CategoriesCollection();
            string SQL = null;
            string Condition = "";
            SQL = Sqls.GetIt(SQPE.CategoriesBase);

            if (ActiveOnly)
            {
                Condition = "CategoryStatus = " + (int)ObjectStatus.Active;
            }
            if (CatType != CategoryType.Both)
            {
                if (!string.IsNullOrEmpty(Condition))
                {
                    Condition += " and ";
                }
                Condition += "   Type = " + (int)CatType;
            }
            if (!string.IsNullOrEmpty(Condition))
            {
                SQL += " where " + Condition;
            }
            SQL += " Order By SortOrder , Name ";
            DbTools.Fill(ref datatable, SQL, Services.ConnectionString);
            // The item list is loaded once and passed to every Fill call, so all categories draw
            // their items from the same collection.
            ItemsCollection itemsList = ItemsCollection.GetItems(true);
            try
            {
                foreach (DataRow dr in datatable.Rows)
                {
                    Category cat = new Category();
                    cat.Fill(dr, itemsList);
                    categories.Add(cat);
                }
                return categories;
            }
            catch (Exception ex)
            {
                throw;
            }

        }
    }
}
