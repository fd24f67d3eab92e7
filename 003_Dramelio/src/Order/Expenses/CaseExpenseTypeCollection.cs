/*
 * Loads expense type records from the database into this list, using a stored query fetched by key
 * plus an optional filter. Both entry points build the SQL through the private Load, which passes
 * it to PopulateFromReader to clear the list and refill it row by row.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;
using System.Xml.Serialization;

using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Catalog;
using Dramelio.Common.SQLS;



namespace Dramelio.Order.Expenses
{
    [Serializable()]
    [XmlRoot("CasesExpensessTypes")]
    public class CaseExpenseTypeCollection : List<CaseExpenseType>
    {
        public void Load()
        {
            
            Load("");

        }
        
         private void Load(string Condition)
        {
            string Sql = Sqls.GetIt(SQPE.CaseExpenseTypeLoad);

            // A condition that is not blank and lacks "where " (checked in lower case) gets "
            // where " put before it; a blank condition, or one already holding a where, is
            // appended unchanged, so Load() runs the stored query as is.
            if ((Condition.ToLower().Trim().IndexOf("where ", StringComparison.Ordinal) == -1 & !string.IsNullOrEmpty(Condition.Trim())))
                Sql += " where " + Condition;                
           else
                Sql += Condition;
            
         PopulateFromReader(Sql, null);
           
        }
        
         private void PopulateFromReader(string Sql, SqlParameter[] parms)
        {
            this.Clear();
           
            using (IDataReader Reader = DbTools.ExecuteReader(Sql, parms, DataCon.ConnectionString))
            {  
                while (Reader.Read())
                {

                    CaseExpenseType CloudInventorys = new CaseExpenseType();
                    CloudInventorys.Fill(Reader);
                    this.Add(CloudInventorys);

                }

            }

        }

   
         public static CaseExpenseType GetExpense(CaseExpenseItemType ExpenseType)
         {
             CaseExpenseTypeCollection Items = new CaseExpenseTypeCollection();
             // For example, value 3 gives " ItemType=3", which has no "where ", so the query gains
             // " where  ItemType=3".
             Items.Load(" ItemType="+((int)ExpenseType));

             // Only the first matching row is returned, or null when no row matches.
             return (Items.Count > 0 ? Items[0] : null);
         }

    }
}
