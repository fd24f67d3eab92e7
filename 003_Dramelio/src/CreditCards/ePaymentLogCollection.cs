/*
 * Loads credit-card processing log rows from CCProccessingLog into a list of ePaymentLog entries
 * and settles the loaded transactions. Search returns the rows as entries, and SearchDataTable
 * returns them as a DataTable with extra card columns. One transaction ID can appear in several
 * entries with different types. SettleTxns walks the distinct IDs from TxnsList, uses IsAdjusted
 * and GetTxn to pick each AUTH_ONLY entry, and saves the totals as a batch.
 */
using System.Collections;
using System.Data;
using Dramelio.Common.SQLS;
using System.Collections.Generic;
using System.Web.UI;
using System;
using System.Web.Security;
using System.Linq;
using System.Drawing.Imaging;
using Microsoft.VisualBasic;

namespace Dramelio.CreditCards
{
	[Serializable]public  class ePaymentLogCollection : List<ePaymentLog>
	{
		internal const string SearchSQl = "select CasePaymentID , TransactionID , TransactionDate  , CaseID  , Amount , MachineIDentity ,Type ,CardID ,responsemsg ,status from CCProccessingLog Cp";
        #region Additional Function
        ArrayList _TxnsList = null;
        /// <summary>
        /// Holds the distinct transaction IDs in first-seen order, so IDs 7, 7, 9 give 7 and 9. It
        /// is built on the first read and then cached, so entries added afterwards are not
        /// reflected.
        /// </summary>
        public ArrayList TxnsList
        {
            get
            {
                if (_TxnsList == null)
                {
                    _TxnsList = new ArrayList();
                    foreach (ePaymentLog P in this)
                    {
                        bool HasT = false;
                        for (int i = 0; i <= _TxnsList.Count - 1; i++)
                        {
                            if (Data.AConv.ToInt(_TxnsList[i]) == P.TransactionID)
                            {
                                HasT = true;
                                break;
                            }
                        }
                        if (!HasT)
                        {
                            _TxnsList.Add(P.TransactionID);
                        }
                    }
                }
                return _TxnsList;
            }
        }

        /// <summary>
        /// True only when an entry of type PRIOR_AUTH_CAPTURE exists for this transaction ID.
        /// </summary>
        public virtual bool IsAdjusted(string TxnID)
        {
            ePaymentLog  Log = GetTxn(TxnID, ePTransactionType.PRIOR_AUTH_CAPTURE);
            
                if (Log == null)
                {
                    return false;
                }
                else
                {
                    return true;
                }
            
        }
        
		#endregion
		#region public Methods
		public static ePaymentLogCollection Search(global::Dramelio.Reports.DateSearchParm  DParm )
		{
            string SQl = SearchSQl;
            ePaymentLogCollection _ePaymentLogCollection= new  ePaymentLogCollection ();
            // The condition text comes from DParm.ToString(), while its values are passed
            // separately through ToSQlParmeters().
            SQl = SQl + " Where TransactionDate " + DParm.ToString()  + Common.SQLS.Sqls.GetOIDRule("CaseID");
            IDataReader R = Data.Tools.DbTools.ExecuteReader(SQl , DParm.ToSQlParmeters()  , Common.Services.ConnectionString);
			try	{
				while (R.Read())
				{
					 ePaymentLog _ePaymentLog= new  ePaymentLog ();
					_ePaymentLog.FillFromReport (R);
					_ePaymentLogCollection.Add (_ePaymentLog);
				}
			}
			finally{
				// The reader is disposed even when filling an entry throws.
				if (R != null)
				{
					R.Dispose ();
				}

			}
			return _ePaymentLogCollection ;
		}
		public static DataTable SearchDataTable(global::Dramelio.Reports.DateSearchParm  DParm )
		{
			DataTable DT = new DataTable();
            // Adds the card's last four digits and the cardholder's name from Addressbook as
            // CreditCard, shows CaseID as Check #, and exposes the log row ID as EID.
            string  SQl="select CasePaymentID , TransactionID , TransactionDate  , CaseID  [Check #], Amount , MachineIDentity ,Type ,CardID ,IsNull((SELECT Last4Digits FROM CC WHERE CC.ID =CardID) + ' ' ,'') +   + (select Top 1 isnull(Firstname +' ','') + isnull(LastName +' ','') from Addressbook ab where ab.Type =0 and ItemType =2 And ItemID =CardID )  [CreditCard],responsemsg ,CP.status ,Cp.ID EID from CCProccessingLog Cp";

            // A positive ArchiveID replaces the date filter with a join on Cases limited to that
            // archive. DParm's parameters are still passed to Fill.
            if (DParm.ArchiveID > 0)
            {
                SQl += " Inner Join Cases Cas On Cas.ID = Cp.CaseID  Where cas.ArchiveID =" + DParm.ArchiveID + Common.SQLS.Sqls.GetOIDRule("CaseID");
            }
            else
            {
                SQl += " Where TransactionDate " + DParm.ToString()  + Common.SQLS.Sqls.GetOIDRule("CaseID");
            }

			Data.Tools.DbTools.Fill(ref DT , SQl , Common.Services.ConnectionString  , DParm.ToSQlParmeters());
			return DT  ;
		}

        public ePaymentLog GetTxn(string TxnID, Dramelio.CreditCards.ePTransactionType txnType)
        {
            foreach (ePaymentLog P in this)
            {
                // TxnID is converted to an int before comparing, and the first entry matching both
                // ID and type is returned.
                if (P.TransactionID == Data.AConv.ToInt(TxnID) && P.Type == txnType)
                {
                    return P;
                }
            }
            return null; 
        }

        /// <summary>
        /// Each distinct transaction without a prior-auth capture is settled using its AUTH_ONLY
        /// entry, and the batch is recorded with what it captured (CreditCardBatchs).
        /// </summary>
        public void SettleTxns()
        {
            // StartDate is the earliest TransactionDate among the loaded entries, or the current
            // time when the list is empty.
            CredtiCardBarch batch = new CredtiCardBarch { SettlementTime = DateTime.Now, StartDate = Count == 0 ? DateTime.Now : this.Min(l => l.TransactionDate) };
            for (int i = 0; i <= TxnsList.Count - 1; i++)
            {
                if (!IsAdjusted(TxnsList[i].ToString()))
                {
                    ePaymentLog Log = GetTxn(TxnsList[i].ToString(), ePTransactionType.AUTH_ONLY);
                    // Only the AUTH_ONLY entry is settled, and its ActualAmount and TipsAmount are
                    // added to the batch totals.
                    ePaymentFunctions.Settle(Log); 
                    batch.Amount += Log.ActualAmount;
                    batch.TipsAmount += Log.TipsAmount;
                }
            }
            batch.Save();
        }
		#endregion

    } // End Of  ePaymentLogCollection
} //End Of  Namespase
