/*
 * Represents a category of a job case, holding the case items whose CategoryID matches its own. It
 * is built either around an existing parent collection or by loading a job case by ID and wrapping
 * that case's items. Its items are filtered from the parent on first read, and it can produce a
 * template carrying the first item's creator and itself.
 */
using Dramelio;
using Dramelio.Model;
using System.ComponentModel;
using System.Data.SqlClient;
using Dramelio.Catalog;
using Dramelio.Order;

namespace Dramelio.Catalog
{
    public class CaseCategory : Category
    {
        CaseCategories Parent;
        Dramelio.Order.OrderItems.CaseItemCollection mItems;
        private JobCase _Case;

        public CaseCategory(CaseCategories Parent) {
            this.Parent = Parent;
        }

        /// <summary>
        /// Loads the job case by ID and uses that case's items as the parent collection.
        /// </summary>
        public CaseCategory(int CaseID) {
            _Case = JobCaseDataSource.Load(CaseID, null);
            Parent = new CaseCategories(_Case.Items);
        }

        public virtual Dramelio.Order.OrderItems.CaseItemCollection Items {
            get {
                // Filters once, on first read, and keeps the result; later reads return the same
                // list.
                if(mItems == null) {
                    mItems = new Dramelio.Order.OrderItems.CaseItemCollection(null);
                    foreach(Dramelio.Order.OrderItems.CaseItem item in Parent.CaseItems) {
                        if(item.CategoryID == this.CategoryID)
                            mItems.Add(item.Clone());
                    }
                }
                return mItems;
            }
        }

        public virtual int CategoryID {
            get { return base.CategoryID; }
            set {
                // Setting the current value returns early, so dirty is set and the category
                // reloaded only on a real change.
                if(base.CategoryID != value)
                    dirty = true;
                else
                    return;
                base.Load(value);
            }
        }

        public Templates.BaseTemplate GetTemplate(Templates.TemplateType type) {
            Templates.BaseTemplate template = new Templates.BaseTemplate();

            template = Templates.BaseTemplates.GetTemplate(type);
            int InnerObjId = 0;
            // The break stops after the first item, so at most one employee is added; with no
            // items only this category goes into the template.
            for(int i = 0; i <= this.Items.Count - 1; i++) {
                InnerObjId = this.Items[i].CreatorID;
                template.InnerObjects.Add(new Dramelio.Model.Employees.Employee(InnerObjId, true));
                break;
            }
            template.InnerObjects.Add(this);

            return template;
        }
    }
}
