/*
 * Holds the categories for a set of case items. They are built once at construction, so each
 * distinct category ID appears once, plus one Untitled entry for items without a category.
 */
using System.Data.Sql;
using System.Data.SqlClient;
using System.Data.Common;
using System.Runtime;
using Dramelio.Order.OrderItems;

namespace Dramelio.Catalog
{
	public class CaseCategories : Dramelio.Common.GBindingList<CaseCategory >
	{
		private readonly CaseItemCollection _CaseItems ;
		private Dramelio.Order.JobCase _ParentCase;

		private CaseCategory unCategoriezedItems;
		
		public CaseCategories(CaseItemCollection CaseItems)
		{
			_CaseItems = CaseItems;
			// Init reads _CaseItems, so it must run after the field is set.
			Init();
		}

		public CaseItemCollection CaseItems
		{
			get
			{
				return _CaseItems;
			}			
		}

		public virtual void Add(CaseCategory Category)
		{
			for (int i = 0; i <= this.Count -1 ; i++)
			{
				// A linear scan turns a repeated CategoryID into a silent no-op, which lets Init
				// call Add for every item.
				if (this[i].CategoryID == Category.CategoryID) return;
			}
			base.Add(Category);
		}

		public virtual void Add(int CategoryID)
		{
			for (int i = 0; i <= this.Count -1 ; i++)
			{
				if (this[i].CategoryID == CategoryID) return;
			}

			CaseCategory CaseCat = new CaseCategory(this);
			CaseCat.CategoryID = CategoryID;
			base.Add(CaseCat);

		}

		private void Init()
		{

			unCategoriezedItems = null;

			// Builds one category per distinct non-zero CategoryID, in first-seen order of the
			// case items, and one Untitled category for all the items without one.
			for (int i = 0; i <= _CaseItems.Count - 1; i++)
			{
				CaseItem item = _CaseItems[i];
				if (item.CategoryID != 0)
				{
					this.Add(item.CategoryID);
				}
				else if (unCategoriezedItems == null)
				{
					unCategoriezedItems = new CaseCategory(this);
					unCategoriezedItems.Name = "Untitled";
					// base.Add skips the ID scan, so the Untitled entry is added without its
					// CategoryID being compared.
					base.Add(unCategoriezedItems);
				}

			}
		}
	}
}
