/*
 * Holds the payments whose ParentID points at one parent payment, and reuses the case collection's
 * totals, lookups and Save. Load is overridden to select by ParentID instead of CaseID.
 * SetParentID stamps every child with the parent's ID, for when that ID becomes known.
 */
using System;
using System.Data;
using Dramelio.Data;
using Dramelio.Order;
using Dramelio.Common;

namespace Dramelio.Payments
{
	/// <summary>
	/// This collection contains the child payments of the given parent payment.
	/// </summary>
	[Serializable()]
	[System.Xml.Serialization.XmlRootAttribute(
		ElementName="ChildrenCasePayments")]
	public class ChildrenCasePayments:CasePaymentCollection 
	{			
		public ChildrenCasePayments(int ParentID, JobCase parentCase, DataCon dbhandler): base(parentCase)
		{                    
		    this.ParentCase = parentCase;
            // A parent with no ID yet starts with an empty list instead of querying.
            if (ParentID > 0)
			    this.Load(ParentID, dbhandler);
		}

		internal void SetParentID(int ParentPMTID)
		{ 
		    foreach (CasePayment Item in this)
            {
	            Item.ParentID = ParentPMTID;		
	        }
		}
        
        

		/// <summary>
		/// Loads a collection of all payments that has the given ParentID
		/// </summary>
		protected internal override void Load(int ParentID ,DataCon DbHandler)
        {   
			bool existing = true ;
            // A missing or closed handler is replaced by its own connection, and the finally block
            // closes only that one.
            if (((DbHandler == null) || (DbHandler.Connection.State != ConnectionState.Open)))
            {
                DbHandler = new DataCon();
                existing = false;
            }

            DbHandler.CommandText = "Select * from CasePayments Where Status In ("+(int)ObjectStatus.Active +"," + (int)ObjectStatus.Deleted  +") and  ParentID =" + ParentID ;
			try
		    {
				this.Clear();
		        this.DeletedList.Clear();
                using(IDataReader aReader = DbHandler.ExecuteReader())
                {					
						while (aReader.Read())
                        {
					        // Let's create a new CasePayment                        
							CasePayment CP = new CasePayment(this.ParentCase);
                            CP.Fill(aReader);
							base.Add (CP);							
                        }
                }
			} 
			catch(Exception)
			{
				 DbHandler.RollBack();
				 throw ;
			}
			finally
			{
			    if (!existing)
				{
				    DbHandler.Close();
				}
			}
        }
	    
		

        
		
	}
}
