using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Common.Caching;
using Dramelio.CreditCards;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Order;

namespace Dramelio.Payments
{
    /// <summary>
    /// A payment applied to a case (table CasePayments): an amount by a payment option, on one of
    /// the case's invoices. A card payment keeps the card (CCardID) and the gateway log of its
    /// charge (ePaymentID); a tip paid with it is a child payment (ParentID).
    /// </summary>
    [Serializable]
    [XmlRoot("CasePayments")]
    [DBTable("CasePayments", new string[] { "CasePaymentID" }, "CasePaymentID")]
    public class CasePayment : TORVARABase
    {
        internal JobCase _ParentCase;
        internal int _ePaymentID;
        [NonSerialized]
        private ePaymentLog _ePMT;
        private ChildrenCasePayments _Children;
        private PaymentOption _Option;

        public CasePayment()
        {
            Status = ObjectStatus.Active;
        }

        public CasePayment(JobCase ParentCase) : this()
        {
            _ParentCase = ParentCase;
            if (ParentCase != null) CaseID = ParentCase.ID;
        }

        public CasePayment(int CasePaymentID) : this()
        {
            if (CasePaymentID > 0) Load(CasePaymentID);
        }

        #region Fields
        [DBField("CasePaymentID", SqlDbType.Int, false)]
        public virtual int CasePaymentID { get; set; }

        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; set; }

        [DBField("InvoiceID", SqlDbType.Int, false)]
        public virtual int InvoiceID { get; set; }

        [DBField("PaymentOptionID", SqlDbType.Int, false)]
        public virtual int PaymentOptionID
        {
            get { return _PaymentOptionID; }
            set
            {
                if (_PaymentOptionID != value) _Option = null;
                _PaymentOptionID = value;
            }
        }
        private int _PaymentOptionID;

        [DBField("Amount", SqlDbType.Decimal, false)]
        public virtual decimal Amount { get; set; }

        [DBField("Status", SqlDbType.Int, false)]
        public virtual ObjectStatus Status { get; set; }

        /// <summary>
        /// The payment this one belongs to (a tip to its card payment), 0 for none.
        /// </summary>
        [DBField("ParentID", SqlDbType.Int, false)]
        public virtual int ParentID { get; set; }

        /// <summary>
        /// The account the amount is moved to when there is neither drawer nor card machine
        /// (CasePaymentCollection.Save); a gift card's ID for a gift card payment.
        /// </summary>
        [DBField("PaymentAccountID", SqlDbType.Int, false)]
        public virtual int PaymentAccountID { get; set; }

        [DBField("CCardID", SqlDbType.Int, false)]
        public virtual int CCardID { get; set; }

        [DBField("ePaymentID", SqlDbType.Int, false)]
        public virtual int ePaymentID
        {
            get { return _ePaymentID; }
            set
            {
                if (_ePaymentID != value) _ePMT = null;
                _ePaymentID = value;
            }
        }
        #endregion

        #region Properties
        /// <summary>
        /// The change handed back on a cash payment, while the payment is on screen.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual decimal Change { get; set; }

        /// <summary>
        /// The amount paid.
        /// </summary>
        public virtual decimal PaymentAmount
        {
            get { return Amount; }
        }

        [Browsable(false), XmlIgnore]
        public virtual JobCase ParentCase
        {
            get { return _ParentCase; }
        }

        /// <summary>
        /// The kind of the payment option paid by.
        /// </summary>
        public virtual PaymentOptionType PaymentType
        {
            get { return Option != null ? Option.PaymentType : PaymentOptionType.NotSet; }
        }

        public virtual string PaymentOptionName
        {
            get { return Option != null ? Option.Name : ""; }
        }

        private PaymentOption Option
        {
            get
            {
                if (_Option == null && PaymentOptionID > 0)
                {
                    PaymentOptionCollection options = CacheStorage.GetItem<PaymentOptionCollection>(CacheItemStatusType.PaymentOptions);
                    _Option = options == null ? null : options.FirstOrDefault(o => o.PaymentOptionID == PaymentOptionID);
                    if (_Option == null) _Option = new PaymentOption(PaymentOptionID);
                }
                return _Option;
            }
        }

        /// <summary>
        /// The gateway log of the card charge, or null.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual ePaymentLog ePMT
        {
            get
            {
                if (_ePMT == null && ePaymentID > 0)
                {
                    ePaymentLog log = new ePaymentLog();
                    if (log.Load(ePaymentID)) _ePMT = log;
                }
                return _ePMT;
            }
        }

        /// <summary>
        /// The payments belonging to this one (tips).
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual ChildrenCasePayments Children
        {
            get { return _Children ?? (_Children = new ChildrenCasePayments(CasePaymentID, ParentCase, null)); }
        }
        #endregion

        #region Methods
        public virtual bool IsCash()
        {
            switch (PaymentType)
            {
                case PaymentOptionType.Cash:
                case PaymentOptionType.TipCash:
                case PaymentOptionType.AnyCashPMT:
                    return true;
            }
            return false;
        }

        public virtual bool IsCard()
        {
            switch (PaymentType)
            {
                case PaymentOptionType.OtherCreditCard:
                case PaymentOptionType.AmericanExpress:
                case PaymentOptionType.Discover:
                case PaymentOptionType.MasterCard:
                case PaymentOptionType.Visa:
                case PaymentOptionType.DebitCard:
                case PaymentOptionType.TipCard:
                case PaymentOptionType.AnyCreditDebitPMT:
                    return true;
            }
            return false;
        }

        /// <summary>
        /// The status written straight to the row (ePaymentFunctions.Charge) is the payment's too,
        /// so saving the case later keeps it.
        /// </summary>
        public override void UpdateField(string fldname, object value)
        {
            base.UpdateField(fldname, value);
            if (fldname == "Status") Status = (ObjectStatus)AConv.ToInt(value);
        }

        /// <summary>
        /// Charges (or authorizes) the amount on the card through the gateway, for an invoice of
        /// the case.
        /// </summary>
        public virtual ePaymentLog ChargeCard(CreditCard CC, int InvID, ePTransactionType TxnType)
        {
            CCardID = CC.ID;
            return ePaymentFunctions.Charge(this, CC, InvID, TxnType);
        }

        /// <summary>
        /// Puts a tip on this card payment: the card is authorized again for the payment and the
        /// tip, which the settle captures, and the tip is kept as a card tip child payment, whose
        /// amount is replaced by a later adjustment.
        /// </summary>
        public virtual void AdjustCCTips(decimal TipAmount)
        {
            if (TipAmount == 0) return;
            if (!IsCard() || ePaymentID == 0)
                throw new Exception("There is no credit card payments applied for this " + GAApplicationSettings.PrintCaseTitle);
            PaymentOption tipOption = PaymentOptionCollection.GetPaymentOption(PaymentOptionType.TipCard);
            if (tipOption == null)
                throw new Exception("The Credit Card Tips option is not avaliable , inform the adminstrator if you want to you use that feature ");
            ePaymentFunctions.RechargeWzAdjusting(this, Amount + TipAmount);
            CasePayment tip = Children.Cast<CasePayment>().FirstOrDefault(p => p.PaymentOptionID == tipOption.PaymentOptionID);
            if (tip == null)
            {
                tip = new CasePayment(ParentCase)
                {
                    CaseID = CaseID,
                    InvoiceID = InvoiceID,
                    PaymentOptionID = tipOption.PaymentOptionID,
                    ParentID = CasePaymentID,
                    CCardID = CCardID
                };
                Children.Add(tip);
            }
            tip.Amount = TipAmount;
            tip.Save();
        }

        public virtual bool Load(int CasePaymentID)
        {
            return LoadRow(Fill, null, "Select * from CasePayments where CasePaymentID=@ID", new SqlParameter("ID", CasePaymentID));
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            _Children = null;
            MarkClean();
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// A payment of a case that has one takes the case's ID; its child payments are saved
        /// after it, under its ID.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (ParentCase != null && ParentCase.ID > 0) CaseID = ParentCase.ID;
            int ret = base.Save(dcon);
            if (_Children != null)
            {
                _Children.SetParentID(CasePaymentID);
                foreach (CasePayment child in _Children)
                {
                    child.CaseID = CaseID;
                    child.Save(dcon);
                }
            }
            return ret;
        }

        public virtual void Delete(DataCon dcon)
        {
            Delete(dcon, "");
        }
        #endregion
    }
}
