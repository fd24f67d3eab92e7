/*
 * Builds ePaymentLog card transactions for case payments, submits each through Requesting(), and
 * then reads ResponseCode to decide whether to throw or to update the payment and case records.
 * Charge and the ProcessPayment overloads start authorizations and captures. Settle, Void,
 * Recharge, ReAdjust and Refund each start from an earlier log, found through the case payment or
 * through GetTxnItem. GAApplicationSettings.CCTipsPrecentage controls whether an AUTH_ONLY request
 * carries a tip allowance and which recharge path runs. ePaymentLog.APIType decides whether a
 * follow-up refers to the original through TransactionID or RefTxnID. Methods that take a
 * CasePayment run CheckPMTValidity before reading its parent case.
 */
namespace Dramelio.CreditCards
{
    using Dramelio.Common;
    using Dramelio.Data;
    using Dramelio.Data.Extensions;
    using Dramelio.Exceptions;
    using Dramelio.Interfaces;
    using Dramelio.Order;
    using Dramelio.Payments;
    using Dramelio.POS.Tables;
    using Microsoft.VisualBasic;
    using System;
    using System.Data;
    using System.Runtime.CompilerServices;

    public class ePaymentFunctions
    {
        /// <summary>
        /// Creates and requests a log for an optional case; a null Job gives case ID 0. For
        /// AUTH_ONLY with a positive tip percentage, Amount is raised while ActualAmount keeps the
        /// requested value. For example, 50 at 20 percent gives 50 * 20 / 100 + 50 = 60.00, rounded
        /// to two places.
        /// </summary>
        public static ePaymentLog ProcessPayment(string cIPAddress, IJobCase Job, decimal Amount, CreditCard CC, ePTransactionType TxnType, string Description)
        {
            int ID = 0;
            if (Job != null)
            {
                ID = Job.ID;
            }
            ePaymentLog p = new ePaymentLog(CC.ID, ID, Amount, true);
            p.Type = TxnType;
            p.ActualAmount = Amount;
            p.ServiceDesc = Description;
            if ((TxnType == ePTransactionType.AUTH_ONLY) && (GAApplicationSettings.CCTipsPrecentage > 0M))
            {
                p.Amount = ((((Amount * GAApplicationSettings.CCTipsPrecentage) / 100M) + Amount)).ToDecimal(2);
            }
            p.Requesting();
            return p;
        }

        /// <summary>
        /// Loads the case only for a positive CaseID. Zero or negative IDs go through the null-job
        /// path, which records case ID 0.
        /// </summary>
        public static ePaymentLog ProcessPayment(string cIPAddress, int CaseID, decimal Amount, CreditCard CC, ePTransactionType TxnType, string Description)
        {
            ePaymentLog log;
            if (CaseID > 0)
            {
                log = ProcessPayment(cIPAddress, JobCaseDataSource.Load(CaseID, null), Amount, CC, TxnType, Description);
            }
            else
            {
                log = ProcessPayment(cIPAddress, null, Amount, CC, TxnType, Description);
            }
            return log;
        }

        /// <summary>
        /// Requests a plain AUTH_ONLY for the exact amount, without the tip allowance that
        /// ProcessPayment adds.
        /// </summary>
        public static ePaymentLog CheckPayment(string cIPAddress, int CaseID, decimal Amount, CreditCard CC)
        {
            ePaymentLog log = new ePaymentLog(CC.ID, CaseID, Amount, true);
            log.Type = ePTransactionType.AUTH_ONLY;
            log.Requesting();
            return log;
        }

        public static void CloseBatch()
        {
        }

        /// <summary>
        /// Captures the earlier authorization of this case payment for its authorized Amount plus
        /// NewAmount; 60 authorized plus 5 asks for 65. The original log is then set to Waiting and
        /// saved.
        /// </summary>
        public static ePaymentLog ReAdjust(CasePayment CPMT, CreditCard CC, decimal NewAmount)
        {
            if (CPMT.ParentCase.ArchiveID > 0)
            {
                throw new Exception("This case is archived , cannot change it");
            }
            // Only an AUTH_ONLY log linked to this case payment qualifies; without one nothing is
            // sent.
            ePaymentLog log = ePaymentLog.GetTxnItem(CPMT.CasePaymentID, ePTransactionType.AUTH_ONLY);
            if (log == null)
            {
                throw new Exception("No valid transaction found for this case");
            }
            ePaymentLog adjustmentItem = log.GetAdjustmentItem(0M);
            adjustmentItem.Amount = log.Amount + NewAmount;
            adjustmentItem.CaseID = CPMT.ParentCase.ID;
            // SIM requests carry the original transaction ID as their own TransactionID, and every
            // other API type refers to it through RefTxnID; the other follow-up methods below
            // repeat this choice.
            if (ePaymentLog.APIType == AuthorizeNetAPIType.SIM)
            {
                adjustmentItem.TransactionID = log.TransactionID;
            }
            else
            {
                adjustmentItem.RefTxnID = log.TransactionID;
            }
            adjustmentItem.Type = ePTransactionType.PRIOR_AUTH_CAPTURE;
            adjustmentItem.ServiceDesc = "Readjusting:" + CPMT.ParentCase.Items.ToString();
            adjustmentItem.Requesting();
            // A declined capture throws before the original log is changed, so no database state
            // is written.
            if (adjustmentItem.ResponseCode != ResponseType.Approved)
            {
                throw new Exception("Readjusting Faild :" + adjustmentItem.ResponseMsg);
            }
            log.ResponseCode = ResponseType.Waiting;
            DataCon dc = new DataCon(DataCon.ConnectionString);
            try
            {
                try
                {
                    log.Save(dc);
                    dc.Commit();
                }
                catch (Exception)
                {
                    dc.RollBack();
                }
            }
            finally
            {
                dc.Close();
            }
            return adjustmentItem;
        }

        /// <summary>
        /// Logs with no case payment ID are rejected. Any other log is voided through the
        /// CasePayment overload, which works from that payment rather than from this log.
        /// </summary>
        public static void Void(ePaymentLog log)
        {
            CasePayment r = new CasePayment(log.CasePaymentID);
            if (log.CasePaymentID == 0)
            {
                throw new TORVARAExecption("You canot settle tips adjustment or settled transaction ");
            }
            Void(r);
        }

        /// <summary>
        /// Voids the card transaction for ActualAmount, then marks the case payment and its tips
        /// voided and reopens the case if it is not already open.
        /// </summary>
        public static ePaymentLog Void(CasePayment CPMT)
        {
            // Runs first because it may save a new case payment and load its parent case before
            // the checks below read them.
            CheckPMTValidity(CPMT, CPMT.InvoiceID);
            // When no parent case is attached, a JobCase carrying only CaseID stands in for the
            // archive check.
            IJobCase parentCase = CPMT.ParentCase;
            if (parentCase == null)
            {
                JobCase idOnlyCase = new JobCase();
                idOnlyCase.ID = CPMT.CaseID;
                parentCase = idOnlyCase;
            }
            if (parentCase.ArchiveID > 0)
            {
                throw new Exception("This case is archived , cannot change it");
            }
            ePaymentLog ePMT = CPMT.ePMT;
            if (ePMT == null)
            {
                throw new Exception("No valid transaction found for this case");
            }
            ePaymentLog adjustmentItem = ePMT.GetAdjustmentItem(0M);
            // The void is sent for ActualAmount, not for Amount, which can include the tip
            // allowance.
            adjustmentItem.Amount = ePMT.ActualAmount;
            adjustmentItem.CaseID = CPMT.ParentCase.ID;
            adjustmentItem.JObcase = CPMT.ParentCase;
            if (ePaymentLog.APIType == AuthorizeNetAPIType.SIM)
            {
                adjustmentItem.TransactionID = ePMT.TransactionID;
            }
            else
            {
                adjustmentItem.RefTxnID = ePMT.TransactionID;
            }
            adjustmentItem.Type = ePTransactionType.VOID;
            adjustmentItem.ServiceDesc = "Voiding:" + CPMT.ParentCase.Items.ToString();
            adjustmentItem.Requesting();
            if (adjustmentItem.ResponseCode != ResponseType.Approved)
            {
                throw new Exception("Voiding Faild :" + adjustmentItem.ResponseMsg);
            }
            // The payment and each of its child tip payments are marked voided field by field.
            // These writes happen outside the transaction below, so they remain even if reopening
            // the case fails.
            CPMT.Status = ObjectStatus.Voided;
            CPMT.UpdateField("Status", AConv.ToInt(ObjectStatus.Voided));
            foreach (CasePayment tip in CPMT.Children) tip.UpdateField("Status", AConv.ToInt(ObjectStatus.Voided));
            // An already open case only needs the log status change, which runs without a shared
            // connection. Otherwise the status change and the reopening are committed together,
            // and a failure rolls both back and rethrows.
            if (CPMT.ParentCase.Status != CaseStatus.Opened)
            {
                DataCon dc = new DataCon(DataCon.ConnectionString);
                try
                {
                    try
                    {
                        ePMT.ChangeStatus(ePaymentStatus.Voided, ResponseType.Waiting, dc);
                        CPMT.ParentCase.SetStatus(CaseStatus.Opened, "", dc);
                        dc.Commit();
                    }
                    catch (Exception)
                    {
                        dc.RollBack();
                        throw;
                    }
                }
                finally
                {
                    dc.Close();
                }
            }
            else
            {
                ePMT.ChangeStatus(ePaymentStatus.Voided, ResponseType.Waiting, null);
            }
            return adjustmentItem;
        }

        /// <summary>
        /// With no tip percentage configured, the extra amount is charged as a separate
        /// transaction. Otherwise the original authorization is voided and requested again for the
        /// new total.
        /// </summary>
        public static ePaymentLog Recharge(CasePayment CPMT, decimal NewAmount)
        {
            if (GAApplicationSettings.CCTipsPrecentage == 0M)
            {
                return RechargeWzNewTxn(CPMT, NewAmount);
            }
            return RechargeWzAdjusting(CPMT, NewAmount);
        }

        public static ePaymentLog RechargeWzAdjusting(CasePayment CPMT, decimal NewAmount)
        {
            CheckPMTValidity(CPMT, CPMT.InvoiceID);
            // NewAmount may be at most twice the payment amount. For a 40 payment, 80 is allowed
            // and 80.01 throws.
            if (NewAmount > (CPMT.Amount * 2M))
            {
                throw new TORVARAExecption("You can not adjust the tips more then 100 precent of the original payment");
            }
            IJobCase parentCase = CPMT.ParentCase;
            if (parentCase == null)
            {
                JobCase idOnlyCase = new JobCase();
                idOnlyCase.ID = CPMT.CaseID;
                parentCase = idOnlyCase;
            }
            // Unlike Void, the archived and missing-transaction cases throw at the end of the
            // method instead of first.
            if (parentCase.ArchiveID <= 0)
            {
                ePaymentLog ePMT = CPMT.ePMT;
                if (ePMT != null)
                {
                    ePaymentLog adjustmentItem = ePMT.GetAdjustmentItem(0M);
                    adjustmentItem.Amount = ePMT.ActualAmount;
                    adjustmentItem.CaseID = CPMT.ParentCase.ID;
                    adjustmentItem.JObcase = CPMT.ParentCase;
                    if (ePaymentLog.APIType == AuthorizeNetAPIType.SIM)
                    {
                        adjustmentItem.TransactionID = ePMT.TransactionID;
                    }
                    else
                    {
                        adjustmentItem.RefTxnID = ePMT.TransactionID;
                    }
                    adjustmentItem.Type = ePTransactionType.VOID;
                    adjustmentItem.ServiceDesc = "Voiding:" + CPMT.ParentCase.Items.ToString();
                    adjustmentItem.Requesting();
                    if (adjustmentItem.ResponseCode != ResponseType.Approved)
                    {
                        throw new Exception("Recharge Voiding Faild :" + adjustmentItem.ResponseMsg);
                    }
                    // The same log object is requested again with the new amount and its existing
                    // Type once the void is approved. If this second request is declined, the void
                    // has already gone through.
                    ePMT.Amount = NewAmount;
                    ePMT.JObcase = CPMT.ParentCase;
                    ePMT.Requesting();
                    if (ePMT.ResponseCode != ResponseType.Approved)
                    {
                        throw new Exception("Recharging Faild :" + ePMT.ResponseMsg);
                    }
                    return ePMT;
                }
                throw new Exception("No valid transaction found for this case");
            }
            throw new Exception("This case is archived , cannot change it");
        }

        public static ePaymentLog RechargeWzNewTxn(CasePayment CPMT, decimal NewAmount)
        {
            CheckPMTValidity(CPMT, CPMT.InvoiceID);
            if (NewAmount > (CPMT.Amount * 2M))
            {
                throw new TORVARAExecption("You can not adjust the tips more then 100 precent of the original payment");
            }
            IJobCase parentCase = CPMT.ParentCase;
            if (parentCase == null)
            {
                JobCase idOnlyCase = new JobCase();
                idOnlyCase.ID = CPMT.CaseID;
                parentCase = idOnlyCase;
            }
            if (parentCase.ArchiveID > 0)
            {
                throw new Exception("This case is archived , cannot change it");
            }
            ePaymentLog ePMT = CPMT.ePMT;
            if (ePMT == null)
            {
                throw new Exception("No valid transaction found for this case");
            }
            // The tip transaction is built from the original log for NewAmount and sent as
            // AUTH_CAPTURE. The method returns the original log rather than this new one.
            ePaymentLog newTipTxn = ePMT.GetNewTipTxn(NewAmount);
            newTipTxn.CaseID = CPMT.ParentCase.ID;
            newTipTxn.JObcase = CPMT.ParentCase;
            if (ePaymentLog.APIType == AuthorizeNetAPIType.SIM)
            {
                newTipTxn.TransactionID = ePMT.TransactionID;
            }
            else
            {
                newTipTxn.RefTxnID = ePMT.TransactionID;
            }
            newTipTxn.ServiceDesc = "Tips Txn:" + CPMT.ParentCase.Items.ToString();
            newTipTxn.Type = ePTransactionType.AUTH_CAPTURE;
            newTipTxn.Requesting();
            if (newTipTxn.ResponseCode != ResponseType.Approved)
            {
                throw new Exception("Recharge with new tip's txn Faild :" + newTipTxn.ResponseMsg);
            }
            return ePMT;
        }

        /// <summary>
        /// Captures ActualAmount and the card tips of its payment (TipsAmount), without the tip
        /// allowance, for settlement. If the capture is declined, the user is asked whether to
        /// continue; Yes still marks the log adjusted, any other answer throws.
        /// </summary>
        public static void Settle(ePaymentLog p)
        {
            try
            {
                ePaymentLog adjustmentItem = p.GetAdjustmentItem(p.ActualAmount);
                adjustmentItem.Type = ePTransactionType.PRIOR_AUTH_CAPTURE;
                // Captures the base amount plus recorded card tips; ActualAmount 50 with
                // TipsAmount 8 captures 58.
                adjustmentItem.Amount = p.ActualAmount + p.TipsAmount;
                adjustmentItem.CasePaymentID = p.CasePaymentID;
                adjustmentItem.Requesting();
                if (adjustmentItem.ResponseCode != ResponseType.Approved)
                {
                    // m starts at 0 and is filled through the ref argument. Any answer other than
                    // Yes, including an untouched 0, throws with the decline message.
                    MsgBoxResult m = 0;

                    Services.RaiseUserWarningEve(adjustmentItem.ResponseMsg + "\n" + adjustmentItem.RefTxnID + "\nDo You want to continue?", ref m, false);
                    if (m != MsgBoxResult.Yes)
                    {
                        throw new TORVARAExecption(adjustmentItem.ResponseMsg);
                    }
                    p.ChangeStatus(ePaymentStatus.Adjusted, ResponseType.Waiting, null);
                }
                else
                {
                    p.ChangeStatus(ePaymentStatus.Adjusted, ResponseType.Waiting, null);
                }
            }
            catch (Exception)
            {
                throw;
            }
        }

        /// <summary>
        /// Refunds the requested amount as a negative
        /// credit. It then marks the authorization refunded and reopens the case. Needs the
        /// CloseCreditCard permission on JobCase.
        /// </summary>
        public static ePaymentLog Refund(CasePayment CPMT, decimal Amount, CreditCard CC)
        {
            if (CPMT.ParentCase.ArchiveID > 0)
            {
                throw new Exception("This case is archived , cannot change it");
            }
            Services.CurrentUser.IsAuthorized(ActionType.CloseCreditCard, "JobCase");
            ePaymentLog log = null;
            ePaymentLog authLog = ePaymentLog.GetTxnItem(CPMT.CasePaymentID, ePTransactionType.AUTH_ONLY);
            if (authLog == null)
            {
                throw new Exception("This Credit Card has no payments to this case");
            }
            // The credit is built as a negative adjustment of the authorization, while
            // ActualAmount keeps the positive figure. Refunding 20 gives Amount -20 and
            // ActualAmount 20.
            log = authLog.GetAdjustmentItem(Amount * -1M);
            log.Type = ePTransactionType.CREDIT;
            log.ActualAmount = Amount;
            log.JObcase = CPMT.ParentCase;
            log.ServiceDesc = "Refunding" + CPMT.ParentCase.Items.ToString();
            log.Requesting();
            if (log.ResponseCode == ResponseType.Approved)
            {
                authLog.ResponseCode = ResponseType.Waiting;
                DataCon dc = new DataCon(DataCon.ConnectionString);
                try
                {
                    try
                    {
                        // The status change, reopening and payment update share one transaction; a
                        // failure rolls them all back and rethrows.
                        authLog.ChangeStatus(ePaymentStatus.Refunded, ResponseType.Waiting, dc);
                        CPMT.ParentCase.SetStatus(CaseStatus.Opened, "", dc);
                        // The deduction lands on the case's applied credit or debit payment that
                        // GetPMT returns for that option type, not necessarily on CPMT itself.
                        CasePayment pMT = CPMT.ParentCase.AppliedPayments.GetPMT(PaymentOptionType.AnyCreditDebitPMT);
                        // The payment is saved after its amount is reduced, so the deduction is
                        // stored.
                        pMT.Amount -= Amount;
                        pMT.Save(dc);
                        dc.Commit();
                    }
                    catch (Exception)
                    {
                        dc.RollBack();
                        throw;
                    }
                }
                finally
                {
                    dc.Close();
                }
                return log;
            }
            // A declined refund throws with the gateway message, and nothing in the database has
            // changed yet.
            throw new TORVARAExecption(log.ResponseMsg);
        }

        /// <summary>
        /// Rejects zero amounts. Loads the parent case when none is attached, and saves a case
        /// payment that has no ID yet so later steps can use its ID.
        /// </summary>
        private static void CheckPMTValidity(CasePayment CPMT, int InvID)
        {
            if (CPMT.Amount == 0M)
            {
                throw new TORVARAExecption("Cannot charge zero value");
            }
            // parentCase holds the value read before the load below, so the IPOSOrder test further
            // down sees null, and fails, when the case had to be loaded.
            IJobCase parentCase = CPMT.ParentCase;
            if (parentCase == null)
            {
                CPMT._ParentCase = JobCaseDataSource.Load(CPMT.CaseID);
            }
            if (CPMT.CasePaymentID == 0)
            {
                // An invoice ID is derived only when none was passed and the case is a POS order;
                // BillCase() supplies it.
                if (InvID == 0)
                {
                    if (parentCase is IPOSOrder)
                    {
                        InvID = ((IPOSOrder)parentCase).BillCase().ID;
                    }
                }
                if (CPMT.InvoiceID != InvID)
                {
                    CPMT.InvoiceID = InvID;
                }
                // Saving a new payment gives it the CasePaymentID that Charge copies into the log
                // and that the void and recharge paths use.
                CPMT.Save();
            }
        }

        /// <summary>
        /// Charges a case payment and links the resulting log to it. The payment is hidden until
        /// the response arrives, then stored as Active on approval, or as Voided and removed from
        /// the case's applied payments on decline.
        /// </summary>
        public static ePaymentLog Charge(CasePayment CPMT, CreditCard CC, int InvID, ePTransactionType TxnType)
        {
            IJobCase parentCase = CPMT.ParentCase;
            // parentCase is read before CheckPMTValidity can load it, so a payment without an
            // attached parent case fails here.
            ePaymentLog p = new ePaymentLog(CC.ID, parentCase.ID, CPMT.Amount, false);
            p.JObcase = parentCase;
            if (CPMT.CasePaymentID != 0)
            {
                // An existing payment loses its link to an earlier log before the new charge is
                // requested.
                CPMT.ePaymentID = 0;
            }
            // Set before CheckPMTValidity so that a payment saved there for the first time is
            // stored hidden.
            CPMT.Status = ObjectStatus.HiddenToUser;
            CheckPMTValidity(CPMT, InvID);
            p.Type = TxnType;
            p.ActualAmount = CPMT.Amount;
            p.CasePaymentID = CPMT.CasePaymentID;
            p.ServiceDesc = parentCase.Items.ToString();
            p.CreditCard.Track1 = CC.Track1;
            p.CreditCard.Track2 = CC.Track2;
            if ((TxnType == ePTransactionType.AUTH_ONLY) && (GAApplicationSettings.CCTipsPrecentage > 0M))
            {
                // The tip allowance is rounded by formatting with "##.##" and parsing back. For 45
                // at 15 percent, 45 * 15 / 100 + 45 = 51.75.
                p.Amount = AConv.ToDecimal(Strings.Format(((p.Amount * GAApplicationSettings.CCTipsPrecentage) / 100M) + p.Amount, "##.##"));
            }
            p.Requesting();
            // The log ID is kept both in memory and in the stored row, so the link exists whether
            // or not the request was approved.
            CPMT._ePaymentID = p.ID;
            CPMT.UpdateField("ePaymentID", p.ID);
            if (p.ResponseCode != ResponseType.Approved)
            {
                CPMT.UpdateField("Status", AConv.ToInt(ObjectStatus.Voided).ToString());
                parentCase.AppliedPayments.Remove(CPMT);
            }
            else
            {
                CPMT.UpdateField("Status", AConv.ToInt(ObjectStatus.Active).ToString());
            }
            return p;
        }

        public static ePaymentLogCollection GetUnsettledTxns(DataCon dc)
        {
            // Selects AUTH_ONLY logs with status Successed whose case is listed in CurrentCases,
            // using the enums' integer values in the SQL text.
            string sql = ePaymentLog.BaseSqL + "  where Status =" + AConv.ToInt(ePaymentStatus.Successed) + " and Type=" + AConv.ToInt(ePTransactionType.AUTH_ONLY) + " and CaseID In(Select ID from CurrentCases ) ";
            ePaymentLogCollection c = new ePaymentLogCollection();
            // The caller supplies the connection and remains responsible for it; only the reader
            // is disposed here.
            dc.CommandText = sql;
            using (IDataReader reader = dc.ExecuteReader())
            {
                while (reader.Read())
                {
                    ePaymentLog item = new ePaymentLog();
                    item.Fill(reader);
                    c.Add(item);
                }
            }
            return c;
        }
    }
}
