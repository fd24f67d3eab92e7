/*
 * Keeps the payments recorded against one case and writes their effect to the case's payment
 * journal entry. Save stamps each payment with the case, saves it and deletes the pending removals
 * through one connection. It then rebuilds the ledger lines through the UpdateTxn overloads and
 * saves the entry. TxnEntry is created lazily and cached, so Save sets CaseID and innerDBHand
 * before it first touches it, and Reset clears it. AdjustCCTips adds a card tip by capturing
 * against the card payment's earlier authorization.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using System.Xml.Serialization;
using Dramelio.CreditCards;
using Dramelio.Data;
using Dramelio.Common;
using Dramelio.Financial.Txns;
using Dramelio.Order;
using Dramelio.Security;
using Dramelio.CreditCards;
using Dramelio.Exceptions;


namespace Dramelio.Payments
{
    [Serializable]
    [XmlRootAttribute(
		ElementName="CasePayments")]
    public class CasePaymentCollection: Dramelio.Common.GList<CasePayment>
    {
        /// <summary>
        /// Only Save assigns this, from its argument; Load's parameter of the same name does not.
        /// Until the first Save it stays 0, and that is the value a TxnEntry first read earlier
        /// would load with.
        /// </summary>
        int CaseID = 0;
        protected internal JobCase ParentCase;
        /// <summary>
        /// Connection of the save in progress: SaveItem, DeleteItem and a TxnEntry created during
        /// Save all run through it.
        /// </summary>
        DataCon innerDBHand=null;
        int _InvoiceID; // The invoice that is join with the case by which the payment is about .
        JournalEntry _JournalEntry = null; // TxnEntry from JournalEntry
	    string _SyncLog;
	
        public CasePaymentCollection(JobCase Parent): base()
        {
            ParentCase = Parent;
        }

        /// <summary>
        /// True when any payment reports a change or any removal is still pending in DeletedList;
        /// false for an empty, untouched list.
        /// </summary>
        internal bool IsDirty
        {
            get
            {
                foreach (CasePayment item in this)
                {
                    if (item.dirty)
                    {
                        return true;
                    }
                }

                if (DeletedList.Count > 0)
                {
                    return true;
                }

                return false;
            }
        }

		#region Properties

        public decimal TotalPayment
        {
            get
            {
                decimal nTotal = 0;
                foreach (CasePayment item in this)
                {
                    nTotal += item.Amount;
                }

                return nTotal;
            }
        }

        /// <summary>
        /// Like TotalPayment but leaves out the cash, card and check tip types: a 100 card payment
        /// plus a 15 card tip gives 115 there and 100 here.
        /// </summary>
        public decimal NetTotalPayment
        {
            get
            {
                decimal nTotal = 0;
                foreach (CasePayment item in this)
                {
                    if (!(item.PaymentType == PaymentOptionType.TipCash || item.PaymentType == PaymentOptionType.TipCard || item.PaymentType == PaymentOptionType.TipCheck))
                    {
                        nTotal += item.Amount;
                    }
                }

                return nTotal;
            }
        }

        public Dramelio.Financial.Txns.JournalEntry TxnEntry
        {
            get
            {
                // Built once, on first read, from the CaseID and innerDBHand current at that
                // moment, and then kept until Reset sets it back to null.
                if (_JournalEntry == null)
                { 
                   _JournalEntry  = new Dramelio.Financial.Txns.JournalEntry();
                   _JournalEntry.DBContext = innerDBHand;
                   _JournalEntry.Load(CaseID, _InvoiceID ,GADocumentType.Payment);
                  
                }
                return _JournalEntry;
            }
        }

        public virtual String SyncLog
        {
            get
            {
                return this._SyncLog;
            }
            set
            {
                this._SyncLog = value;
            }
        }

		#endregion

        /// <summary>
        /// Also drops the payments whose ParentID equals the removed payment's CasePaymentID. Only
        /// direct children match; the ParentID &gt; 0 test stops a payment with ID 0 from pulling
        /// in unparented ones.
        /// </summary>
        public override bool Remove(CasePayment Item)
        {
            CheckRemovable(Item);
            base.Remove(Item);
            // Update Txn
            while (true)
            { 
                bool removed = false;
                foreach (CasePayment eachPMT in this)
                {
                    if (eachPMT.ParentID > 0 && eachPMT.ParentID == Item.CasePaymentID)
                    {
                        base.Remove(eachPMT);
                        removed = true;
                        // The scan restarts after each removal instead of going on through a list
                        // that has just changed, and it ends on the first full pass that removes
                        // nothing.
                        break; // Goto next
                    }
                }

                if (!removed)
                {
                    break;
                }
            }

            return true;
        }

        /// <summary>
        /// Reloads the payments for the parent case and drops the cached entry, so the next
        /// TxnEntry read loads it again.
        /// </summary>
        public void Reset()
        {
            this.Load(ParentCase.ID, null);
            this._JournalEntry = null;
        }

		#region ePayment
		/// <summary>
		/// Asks the user only for payments linked to an approved electronic transaction. The Void
		/// is sent only on a Yes answer.
		/// </summary>
		private void CheckRemovable(CasePayment item)
		{ 
			// If this is a Credit Payment then there is a Crissesolutions payment
			// and therefor a transaction that must be voided.
			if (item.ePaymentID > 0) 
			{ 
			
				if (item.ePMT.ResponseCode == ResponseType.Approved) 
				{ 					                    
				
					Microsoft.VisualBasic.MsgBoxResult msgResult = default(Microsoft.VisualBasic.MsgBoxResult);
					Dramelio.Common.Services.RaiseUserWarningEve("This Payment assosited with a credit card transaction , do you want to void the transaction?", ref msgResult, true);
					
					// Any other answer leaves the transaction as it is, and Remove still takes the
					// payment out of the list.
					if (msgResult == Microsoft.VisualBasic.MsgBoxResult.Yes)
					{ 
					    ePaymentFunctions.Void(item);
					}
				}								                              
			}        
		    
		}
		/// <summary>		 
		///  Increase the tips in the Credit Card Payment for this case with the value of amount 		 
		///  You will need to Save the current caseinvoice after this 
		/// </summary>		 
	    /// <param name="NewAmount">The amount of that we are adding to the previous tip</param>
		public void AdjustCCTips(decimal NewAmount)
		{ 
		    // Throw exceptions if anything didn't go as excpected
			if (NewAmount == 0) 
			{ 
			    return;
			}
					               
			// The tip is tied to the first card or debit payment in list order.
			CasePayment pmt = GetPMT(PaymentOptionType.AnyCreditDebitPMT);									
			if (pmt == null)
			{
			     throw new Exception("There is no credit card payments applied for this case");
			}
					
			// There has to be tip credit card payment option .
			int TipPmtOptID =  PaymentOptionCollection.GetPaymentOption (PaymentOptionType.TipCard).PaymentOptionID ;
			if (TipPmtOptID == 0)
			{ 
				 throw new Exception ("The Credit Card Tips option is not avaliable , inform the adminstrator if you want to you use that feature ") ;
			}
			
			bool found = false;
			// Approved Transaction is the one to be adjusted .				
			foreach (CasePayment curPMT in this)
			{									
				// if No Tip PMT on the list , then add one				
				if (curPMT.PaymentOptionID == TipPmtOptID) // There must be only one tip payment in every caseinvoice							
				{
					// A tip added below was captured with the authorization it carries, and a
					// captured authorization takes no second capture.
					if (curPMT.ePaymentID > 0) throw new TORVARAExecption("The tips of this card payment were captured already");
					// An existing tip payment with no authorization link just takes the new
					// amount; nothing goes to the card processor until a later save.
					curPMT.Amount = NewAmount;						 
					found = true ; 							
					break;			
				}				
			}			
			
			if (!found)
			{ 
			    // No tip payment yet: build one and capture the authorized amount plus the tip
			    // before adding it.
			    CasePayment newPMT = new CasePayment();
			    newPMT.PaymentOptionID = TipPmtOptID;
				newPMT.CaseID = ParentCase.ID;
				// Requires the case to have at least one invoice; the tip goes on the first one.
				newPMT.InvoiceID = ParentCase.Invoices[0].ID;
				newPMT.Amount = NewAmount;
				
				// Get total amount
				ePaymentLog totalTransaction = ePaymentLog.GetTxnItem (pmt.CasePaymentID , ePTransactionType.AUTH_ONLY) ;							
				if (totalTransaction == null)
				{ 
					throw new Exception("No valid transaction found for this case" );
				}
				
				// The tip payment points at the authorization log entry and its card, which is
				// what the ePaymentID check above catches on a later call.
				newPMT.ePaymentID = totalTransaction.ID;
				newPMT.CCardID = totalTransaction.CreditCardID;			
				
				// adjustement transaction 					
				ePaymentLog adjustTransaction = totalTransaction.GetAdjustmentItem(NewAmount) ;						
				if (NewAmount < 0)
				{ 
					throw new TORVARAExecption("Adjustment amount cannot be less then zero") ;
				}
				// The capture must stay within the authorized amount. With 120 authorized, 100
				// actual and a tip of 15, 115 passes; a tip of 25 gives 125 and throws.
				decimal TipAmount = totalTransaction.ActualAmount + NewAmount;
				if (TipAmount > totalTransaction.Amount)
				{
					throw new TORVARAExecption("You cannot charge tips more then preserve amount , you can change the percentage of the preserve amount in the preferences screen");
				}
				
				adjustTransaction.Amount = totalTransaction.ActualAmount + NewAmount ;
			    adjustTransaction.CaseID    = ParentCase.ID ;
				adjustTransaction.CreditCardID = totalTransaction.CreditCardID;
				adjustTransaction.TransactionID = totalTransaction.TransactionID;
				// Captures against the earlier authorization's TransactionID instead of charging
				// the card again.
				adjustTransaction.Type			= ePTransactionType.PRIOR_AUTH_CAPTURE;
				adjustTransaction.ServiceDesc	= ParentCase.Items.ToString();
				adjustTransaction.ActualAmount = -1;			
				adjustTransaction.Requesting();	
					
				if (adjustTransaction.ResponseCode != ResponseType.Approved)
				{
				    throw new Exception("Adjustment Faild :" + adjustTransaction.ResponseMsg);
				}
				
				// Reached only after an approved capture, so a failed request leaves the
				// authorization status and the list unchanged.
				totalTransaction.ChangeStatus (ePaymentStatus.Adjusted , ResponseType.Waiting  , null);
			
			    this.Add(newPMT); 
			    // The new payment is saved on its own, outside the collection's Save.
			    newPMT.Save();
            }	    
	    }
		#endregion
		
		#region Save and Update		
				
	    /// <summary>
	    /// Stamps each payment with the saved case and the parent case, then saves it on the shared
	    /// connection.
	    /// </summary>
	    private void SaveItem(CasePayment Item)
	    {
			Item.CaseID = CaseID;				
			Item._ParentCase = this.ParentCase;
			Item.Save(innerDBHand);	
			
	    }
		
	
		/// <summary>
		/// Update txn for that account , it will create the txn if it doesn't exist
		/// </summary>
		/// <param name="accountID"></param>
		/// <param name="creditAmount"></param>
		/// <param name="debitAmount"></param>
		private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount)
		{ 
		     // Both short overloads write into the cached TxnEntry; this one passes no variant, so
		     // the line is found by account.
		     return UpdateTxn (accountID , creditAmount , debitAmount , this.TxnEntry , 0 );
		}		
		
	    
		private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount ,int VariantID )
		{ 
		     return UpdateTxn (accountID , creditAmount , debitAmount , this.TxnEntry , VariantID );
		}
		

		/// <summary>
		/// Finds the line by VariantID when it is positive, otherwise by account. Returns null when
		/// both are 0.
		/// </summary>
		private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, Dramelio.Financial.Txns.JournalEntry jEntry ,int VariantID)
		{
		    Txn returnTxn = null;
			if	(accountID == 0 && VariantID ==0)
			{
			    returnTxn =null;
			}
			else
			{ 
					Txn item =null ;
					if (VariantID > 0)
					{
						item = jEntry.TxnList.GetTxnByVariantID (VariantID);
					}
					else
					{ 
						item = jEntry.GetTxn(accountID);
					}					
					
					// A new line is added only for a positive amount, credit taking precedence;
					// with both amounts 0 nothing is created and null is returned.
					if (item == null)
					{
						if (creditAmount> 0)
						{
							returnTxn =jEntry.AddCreditTxn (accountID, creditAmount ,GADocumentType.Payment,VariantID);
						}
						else if (debitAmount > 0)
						{
							returnTxn = jEntry.AddDebitTxn (accountID, debitAmount,GADocumentType.Payment,VariantID);
						}
					}
					else
					{
						// An existing line takes the positive side and has the other zeroed; with
						// both 0 it is cleared, which is how Save empties the card lines of
						// inactive payments.
						if (creditAmount > 0)
						{
							item.Credit = creditAmount;
							item.Debit = 0;
						}
						else if (debitAmount > 0)
						{
							item.Debit= debitAmount;
							item.Credit = 0;

						}
						else
						{
							item.Debit= 0;
							item.Credit = 0;
						}								                        
						item.VariantID = VariantID;                      
						returnTxn = item;
					}
			}						  			
			return returnTxn;
		}
		
	
	/// <summary>
	/// Same lookup against a Txn's child lines. Unlike the entry overload, a positive amount here
	/// leaves the opposite side as it was.
	/// </summary>
	private Txn UpdateTxn(int accountID, decimal creditAmount, decimal debitAmount, Txn jEntry ,int VariantID)
    { 
		
		Txn returnTxn = null;
		if	(accountID == 0 && VariantID ==0)
		{
		    
		    returnTxn =null;
		}
		else
		{ 
				Txn  item =null ;
				if (VariantID > 0)
				{
					item = jEntry.Childrens.GetTxnByVariantID (VariantID);
				}
				else
				{ 
					item = jEntry.Childrens.GetTxn(accountID);
				}
				
				if (item == null)
				{
					if (creditAmount> 0)
					{
						returnTxn =jEntry.AddCreditTxn (accountID, creditAmount ,GADocumentType.Payment,VariantID);
					}
					else if (debitAmount > 0)
					{
						returnTxn = jEntry.AddDebitTxn (accountID, debitAmount,GADocumentType.Payment,VariantID);
					}
				}
				else
				{
					if (creditAmount > 0)
					{
						item.Credit = creditAmount;
					}
					else if (debitAmount > 0)
					{
						item.Debit= debitAmount;
					}
					else
					{
						item.Debit= 0;
						item.Credit = 0;
					}
					item.VariantID = VariantID;
					returnTxn = item;
				}							
		}				
		return returnTxn;
	}

		#endregion


		/// <summary>
		/// AnyCreditDebitPMT and AnyCashPMT select by group through IsCard and IsCash; any other
		/// value must equal PaymentType. Returns the first match in list order, or null.
		/// </summary>
		public CasePayment GetPMT(PaymentOptionType PmtType)
			{
				for (int i = 0; i <= base.Count -1 ; i++ )
				{					
					switch (PmtType)
					{
						case PaymentOptionType.AnyCreditDebitPMT:
							if (base[i].IsCard())
							{ 
							    return base[i];
							}
							break;
						case PaymentOptionType.AnyCashPMT:
							if (base[i].IsCash())
							{
								return base[i];
							}
							break;
						default:			
							if (base[i].PaymentType == PmtType)
							{
								return base[i];
							}							
							break;
					}
				}
				
				return null ;
				
			}

		/// <summary>
		/// Matches on PaymentOptionID, not on CasePaymentID, and returns the first such payment or
		/// null.
		/// </summary>
		public CasePayment GetPMTByID(int PMTOptID)
		{ 
		     foreach(CasePayment curPMT in this)
			    {
				
				    if (curPMT.PaymentOptionID == PMTOptID) 
				    {
					   return curPMT;					
				    }
				
			    }
			    return null; 
		}
		
		/// <summary>
		/// Sums Amount over the same selection GetPMT uses; 0 when nothing matches.
		/// </summary>
		public decimal GetPMTTotal(PaymentOptionType PmtType)
		{
			decimal total = 0;
			for (int i = 0; i <= base.Count -1 ; i++ )
			{
				switch (PmtType)
				{
					case PaymentOptionType.AnyCreditDebitPMT:
						if (base[i].IsCard())
						{ 
						    total+=base[i].Amount;							 
						}
						break;
					case PaymentOptionType.AnyCashPMT:
						if (base[i].IsCash())
						{
							total+=base[i].Amount;							 
						}
						break;
					default:
						if (base[i].PaymentType == PmtType)
						{
							total+=base[i].Amount;							
						}					
						break;
				}				
			}
			
			return total;
				
		}

		/// <summary>
		/// Card payments that carry both a card link and an electronic payment link, in list order.
		/// The result is an empty array, never null, when none match.
		/// </summary>
		public 	CasePayment[] GetCCAdjustablePMTs()
		{				 
				CasePayment[] result = new CasePayment[0]; 
				for (int i = 0; i <= base.Count -1 ; i++ )
				{
				   if (base[i].IsCard() && base[i].CCardID > 0 && base[i].ePaymentID > 0)
				   {
						Array.Resize <CasePayment>(ref result , result.Length +1);		
						result[result.Length -1] = base[i];
					}
				}
				
				return result;
		}


		void DeleteItem(CasePayment item)
		{
		    item.Delete(innerDBHand);                    
		}


		/// <summary>
		/// With no handler given it opens its own connection, then commits, closes and disposes it.
		/// With a caller's handler it leaves commit and close to the caller.
		/// </summary>
		internal void Save(int CaseID,DataCon DbHandler)
		{
			bool bExisting = false;
			if (DbHandler == null)
            {
                DbHandler = new DataCon(DataCon.ConnectionString);
                DbHandler.Init("");
            }
            else
            {
				bExisting = true;
			}
			try
			{			    				
				try
				{					
					// Initialize DBHandler for all the children independently.
					this.CaseID = CaseID;
					this.innerDBHand = DbHandler;
					// An archived case passes its archive ID on to the journal entry.
					if (this.ParentCase.ArchiveID > 0)
					{ 
					    TxnEntry.ArchiveID = this.ParentCase.ArchiveID;
					}
                    // Reset the txn amounts to zero before they are set again.
                    foreach (Txn item in this.TxnEntry.TxnList)
                    { 
			             // Lines not reached again below, such as those of removed payments, end
			             // at zero instead of keeping their old amounts.
			             item.Credit = 0;
					     item.Debit = 0;
					}
						
                    // Let's Save
			        this.ForEach(this.SaveItem);                            				
			        // Saves first, then deletes, so both happen on DbHandler before the ledger is
			        // written.
			        this.DeletedList.ForEach(DeleteItem);
					
					// The client account is credited with TotalPayment, which includes tips, and
					// is looked up by account with no variant.
					UpdateTxn (this.ParentCase.ClientID ,  TotalPayment ,0);
					
					decimal PaymentReceivable = 0 ; // Total from all payment
							
					foreach (CasePayment Item in this)
					{						 
						PaymentReceivable +=Item.Amount ;						
						
						
						// Each payment's lines are keyed by its CasePaymentID followed by a digit.
						// Payment 42 gets 421 for this debit on its option account.
						UpdateTxn(Item.PaymentOptionID, 0, Item.Amount, AConv.ToInt( Item.CasePaymentID.ToString()  +  "1"));
						
						// With a drawer account set, a cash payment moves the amount off its
						// option account (422) onto the drawer (423).
						if (thisMachineSettings.DrawerAccountID > 0 && Item.IsCash())
						{							
								UpdateTxn(Item.PaymentOptionID, Item.Amount, 0, AConv.ToInt( Item.CasePaymentID.ToString()  +  "2"));                            					            
								UpdateTxn(thisMachineSettings.DrawerAccountID, 0, Item.Amount, AConv.ToInt( Item.CasePaymentID.ToString()  + "3"));
						}                        
						else if (thisMachineSettings.CCMachineAccountID > 0 && Item.IsCard())
						{					
							if (Item.Status == ObjectStatus.Active)
							{	
							
									UpdateTxn(Item.PaymentOptionID, Item.Amount, 0, AConv.ToInt( Item.CasePaymentID.ToString()  + "4"));                            					            
									UpdateTxn(thisMachineSettings.CCMachineAccountID, 0, Item.Amount, AConv.ToInt( Item.CasePaymentID.ToString()  + "5"));
							}
							else 
							{
									UpdateTxn(Item.PaymentOptionID, 0, 0, AConv.ToInt( Item.CasePaymentID.ToString()  + "4"));                            					            
									UpdateTxn(thisMachineSettings.CCMachineAccountID, 0, 0, AConv.ToInt( Item.CasePaymentID.ToString() + "5"));
							}
						}
						else
						{ 
						    // Other payments post only when they name their own account, using
						    // suffixes 6 and 7.
						    if (Item.PaymentAccountID > 0)
							{ 
							    UpdateTxn(Item.PaymentOptionID, Item.Amount, 0,AConv.ToInt( Item.CasePaymentID.ToString()  + "6"));                            					         
							
							    UpdateTxn(Item.PaymentAccountID , 0 , Item.Amount ,AConv.ToInt( Item.CasePaymentID.ToString()  + "7"));                            
						    }			    
						}						
					}
					
					
					this.TxnEntry.CaseID = ParentCase.ID;
					TxnEntry.Save(DbHandler);																										
					if (! bExisting)
					{
					DbHandler.Commit();
					}
					
				}
				catch(Exception)
				{
					// Rolls back even on a caller's handler. It also clears the case's payment
					// collection before rethrowing.
					DbHandler.RollBack();
					this.ParentCase.CasePayment = null;
					throw ;
				}
		    }
			finally
			{
			    if (!bExisting)
				{
				   DbHandler.Close();
				   DbHandler.Dispose();
				}
			}			
		}
		
		/// <summary>
		/// Clears both the list and the pending deletions, then refills from rows of the case in
		/// Active or Deleted status; rows marked Deleted go into the main list too.
		/// </summary>
		protected internal virtual void Load(int CaseID ,DataCon DbHandler)
        {   			    
			base.BeginDbTxn(ref DbHandler);
            DbHandler.CommandText =
                   "Select * from CasePayments " +
                   "Where Status In ("+(int)ObjectStatus.Active +"," + (int)ObjectStatus.Deleted  +") and  " +
                   " CaseID =" + CaseID ;
			try
		    {
				base.Clear();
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
			catch(Exception ex)
			{
				 // Failures go through the base rollback helper and are rethrown; EndDbTxn runs
				 // either way.
				 base.RollBackDbTxn(ex);
				 throw ;
			}
			finally
			{
			    base.EndDbTxn();
			}
        }
		
		
	}
}
