/*
 * Declares two catalog service contracts. One covers line items: lookups by id, status and
 * category, inventory balance, deletion, usage checks and parent/child item links. The other
 * covers reading, updating and deleting categories. Only signatures live here, so caching,
 * persistence and the meaning of synced or used rest with each implementer.
 */
using System.Collections.Generic;
using Dramelio.Catalog;

namespace Dramelio.API.AppService.Catalog
{
    public interface ILineItemService
    {
        LineItem Get(int id);
        SubItem GetSubItem(int id);
        LineItemType GetItemType(int ItemID);
        List<Category> GetCategories();
        List<LineItem> GetItems();
        void UpdateCategory(Category category);
        LineItem GetDefaultItem(LineItemType itemType);
        List<LineItem> GetUnSynced();
        List<LineItem> GetItemsHaveSubItems();
        List<LineItem> GetCachedItemsByStatus(Dramelio.Common.ObjectStatus ItemStatus, int CategoryID);
        List<LineItem> GetItemsByStatus(Dramelio.Common.ObjectStatus ItemStatus, int CategoryID);
        decimal GetItemBalance(int itemID);
        bool IsItemInCategory(int ItemID, int[] categoryIDs);
        void Delete(int itemID);
        bool IsUsed(int itemID);
        bool IsChild(int itemId);
        void AddChildItem(int parentItemId, int childId);
        /// <summary>
        /// This overload deletes by argument count: it takes a parent and a child id, while the
        /// one-argument Delete takes a single item id.
        /// </summary>
        void Delete(int parentItemId, int childId);
    }

    public interface ICategoryService
    {
        Category Get(int id);
        List<Category> GetByType(CategoryType type);
        List<Category> GetAll();
        void Update(Category category);
        void Delete(Category category);
    }
}
