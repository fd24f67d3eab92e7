using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Xml.Serialization;
using Dramelio.Data;
using Dramelio.Data.Tools;

namespace Dramelio.Order.Expenses
{
    /// <summary>
    /// Keeps the loaded rows and a cloned snapshot of them so Save can work out which rows were
    /// removed since loading.
    /// </summary>
    public class TableCaseExpenseTypes: List<TableCaseExpenseType> 
    {
        #region Records Accessors
        /// <summary>
        /// Loads the tables linked to the given expense type
        /// </summary>
        /// <param name="CaseExpenseTypeID"></param>
        public void Load(int CaseExpenseTypeID)
        {
            
            // Load does not clear the list or the snapshot, so calling it twice adds the rows
            // again.
            using (IDataReader Reader = DbTools.ExecuteReader("Select * from TableCaseExpenseTypes where CaseExpenseTypeID = " + CaseExpenseTypeID, null, DataCon.ConnectionString))
            {                             
                while (Reader.Read())
                {
                    var Item = new TableCaseExpenseType();
                    Item.Fill(Reader);
                    

                    base.Add(Item);
                    // The snapshot holds clones, so edits made to list items do not change what
                    // Save compares against.
                    _org.Add((TableCaseExpenseType)Item.Clone());
                    
                }

                
            }

        }
        #endregion
        #region Save Method
        #region

        /// <summary>
        /// Save All of Items in the collection
        /// </summary>
        /// <param name="CaseExpenseTypeID"></param>
        /// <param name="dbhandler"></param>
        public void Save(int CaseExpenseTypeID, DataCon dbhandler)
        {



            // Every row is saved and stamped with the given expense type ID, whether it was loaded
            // or added.
            foreach (var tb in this)
            {
                
                // Make sure that We obey the One of many relation
                tb.CaseExpenseTypeID = CaseExpenseTypeID;      
            
                tb.Save(dbhandler);
                // Each saved row is struck from the snapshot by TableCaseExpenseID; whatever is
                // left there was loaded but is no longer in the list.
                for (int j = 0; j <= _org.Count - 1; j++)
                {     
                    if (_org[j].TableCaseExpenseID!=tb.TableCaseExpenseID)continue;
                
                    _org.RemoveAt(j);
                    break;
                }
                
            }
            //Deleting Items Declared
            for (int i = 0; i <= _org.Count - 1; i++)
            {
             	// Rows left in the snapshot are deleted through the same handler used for the
             	// saves.
             	_org[i].DBContext = dbhandler ;
                 _org[i].Delete();
            }

        }
        #endregion
        #endregion
        #region Adding Items
        /// <summary>
        /// Adds the table to the collection unless it is already there
        /// </summary>
        public void Add(int TableID)
        {
            // A table ID already in the list is ignored, so the same table is never added twice.
            if ((from tb in this where tb.TableID == TableID select tb).Any())return;

            TableCaseExpenseType t = new TableCaseExpenseType() { TableID= TableID };
            base.Add(t);

        }
        #endregion
        #region Properties
   
         readonly List<TableCaseExpenseType> _org = new List<TableCaseExpenseType>();
	
        #endregion 
    }  
}
