using System;
using System.Collections.Specialized;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Linq;
using System.Net;
using System.Text;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Common;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;
using Dramelio.Payments;

namespace Dramelio.CreditCards
{
    /// <summary>
    /// One request to the card gateway and its answer (table CCProccessingLog). Requesting posts
    /// the request in the gateway's name=value form (x_login, x_tran_key, x_type, x_amount, the
    /// card or the transaction it refers to ...) to the address kept in the preference x_url, and
    /// reads the delimited reply through CCTxnResponse.
    /// </summary>
    [Serializable]
    [XmlRoot("CCProccessingLog")]
    [DBTable("CCProccessingLog", new string[] { "ID" }, "ID")]
    public class ePaymentLog : TORVARABase
    {
        internal const string BaseSqL = "Select * from CCProccessingLog ";
        private static AuthorizeNetAPIType _APIType = AuthorizeNetAPIType.AIM;

        private CreditCard _CreditCard;
        // A stored card is charged by its number; a swiped one sends its tracks as well.
        private bool _StoredCard = true;

        public ePaymentLog()
        {
            TransactionDate = DateTime.Now;
            MachineIDentity = Environment.MachineName;
            ResponseMsg = "";
        }

        public ePaymentLog(int LogID) : this()
        {
            Load(LogID);
        }

        /// <summary>
        /// A request for a charge of Amount on a client's card for a case.
        /// </summary>
        public ePaymentLog(int CardID, int CaseID, decimal Amount, bool StoredCard) : this()
        {
            CreditCardID = CardID;
            this.CaseID = CaseID;
            this.Amount = Amount;
            ActualAmount = Amount;
            _StoredCard = StoredCard;
        }

        #region Fields
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }

        [DBField("CasePaymentID", SqlDbType.Int, false)]
        public virtual int CasePaymentID { get; set; }

        [DBField("CaseID", SqlDbType.Int, false)]
        public virtual int CaseID { get; set; }

        [DBField("CardID", SqlDbType.Int, false)]
        public virtual int CreditCardID
        {
            get { return _CreditCardID; }
            set
            {
                if (_CreditCardID != value) _CreditCard = null;
                _CreditCardID = value;
            }
        }
        private int _CreditCardID;

        [DBField("TransactionID", SqlDbType.Int, false)]
        public virtual int TransactionID { get; set; }

        /// <summary>
        /// The earlier transaction a capture, void or credit refers to.
        /// </summary>
        [DBField("RefTxnID", SqlDbType.Int, false)]
        public virtual int RefTxnID { get; set; }

        [DBField("TransactionDate", SqlDbType.DateTime, false)]
        public virtual DateTime TransactionDate { get; set; }

        /// <summary>
        /// The amount asked of the gateway (with room for a tip on an authorization).
        /// </summary>
        [DBField("Amount", SqlDbType.Decimal, false)]
        public virtual decimal Amount { get; set; }

        /// <summary>
        /// The amount of the sale itself.
        /// </summary>
        [DBField("ActualAmount", SqlDbType.Decimal, false)]
        public virtual decimal ActualAmount { get; set; }

        [DBField("Type", SqlDbType.Int, false)]
        public virtual ePTransactionType Type { get; set; }

        [DBField("Status", SqlDbType.Int, false)]
        public virtual ePaymentStatus Status { get; set; }

        [DBField("ResponseCode", SqlDbType.Int, false)]
        public virtual ResponseType ResponseCode { get; set; }

        [DBField("ResponseMsg", SqlDbType.VarChar, true)]
        public virtual string ResponseMsg { get; set; }

        [DBField("AuthValue", SqlDbType.VarChar, true)]
        public virtual string AuthValue { get; set; }

        [DBField("MachineIDentity", SqlDbType.VarChar, true)]
        public virtual string MachineIDentity { get; set; }

        /// <summary>
        /// What is charged for, sent as the request's description.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual string ServiceDesc { get; set; }
        #endregion

        #region Properties
        /// <summary>
        /// How the gateway's replies are laid out.
        /// </summary>
        public static AuthorizeNetAPIType APIType
        {
            get { return _APIType; }
            set { _APIType = value; }
        }

        [Browsable(false), XmlIgnore]
        public virtual IJobCase JObcase { get; set; }

        [Browsable(false), XmlIgnore]
        public virtual CreditCard CreditCard
        {
            get { return _CreditCard ?? (_CreditCard = new CreditCard(CreditCardID)); }
        }

        /// <summary>
        /// The card tips put on the payment this log charges (its active card tip children), which
        /// are captured with it.
        /// </summary>
        [Browsable(false), XmlIgnore]
        public virtual decimal TipsAmount
        {
            get { return CasePaymentID == 0 ? 0 : new CasePayment(CasePaymentID).Children.Cast<CasePayment>().Where(t => t.Status == ObjectStatus.Active && t.PaymentType == PaymentOptionType.TipCard).Sum(t => t.Amount); }
        }
        #endregion

        #region Gateway
        /// <summary>
        /// Sends the request to the gateway, reads its answer into the log and saves the log.
        /// An approved request is Successed, any other Failed.
        /// </summary>
        public virtual void Requesting()
        {
            string url = GAApplicationSettings.GatewayURL;
            if (string.IsNullOrEmpty(url))
                throw new Exception("The card gateway address (x_url) is not set");
            string delim = GAApplicationSettings.GatewayDelimChar;
            NameValueCollection request = new NameValueCollection();
            request.Add("x_login", GAApplicationSettings.GatewayLogin);
            request.Add("x_tran_key", GAApplicationSettings.GatewayTxnKey);
            // The AIM reply is the card-present layout CCTxnResponse.ParseAIM reads, asked for by
            // x_cpversion; SIM replies in the x_version layout.
            if (APIType == AuthorizeNetAPIType.AIM) request.Add("x_cpversion", "1.0");
            else request.Add("x_version", GAApplicationSettings.GatewayVersion);
            request.Add("x_delim_data", "TRUE");
            request.Add("x_delim_char", delim);
            request.Add("x_relay_response", "FALSE");
            // A sale is authorized and kept as such; the settle captures it later (PRIOR_AUTH_CAPTURE).
            if (Type == ePTransactionType.Sale) Type = ePTransactionType.AUTH_ONLY;
            request.Add("x_type", Type.ToString());
            request.Add("x_amount", Math.Round(Amount, 2).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture));
            request.Add("x_description", ServiceDesc ?? "");
            request.Add("x_invoice_num", CaseID.ToString());
            if (Type == ePTransactionType.PRIOR_AUTH_CAPTURE || Type == ePTransactionType.VOID || Type == ePTransactionType.CREDIT)
                request.Add("x_trans_id", (RefTxnID != 0 ? RefTxnID : TransactionID).ToString());
            if (Type != ePTransactionType.PRIOR_AUTH_CAPTURE && Type != ePTransactionType.VOID)
            {
                CreditCard card = CreditCard;
                request.Add("x_card_num", card.CCno ?? "");
                request.Add("x_exp_date", card.ExpDate.ToString("MMyy"));
                if (!string.IsNullOrEmpty(card.ValidCode)) request.Add("x_card_code", card.ValidCode);
                if (!_StoredCard && GAApplicationSettings.SendTrackData)
                {
                    if (!string.IsNullOrEmpty(card.Track1)) request.Add("x_track1", card.Track1);
                    if (!string.IsNullOrEmpty(card.Track2)) request.Add("x_track2", card.Track2);
                }
                if (GAApplicationSettings.GatewaySendAddr && card.ID > 0)
                {
                    request.Add("x_first_name", card.CardBillingInfo.FirstName ?? "");
                    request.Add("x_last_name", card.CardBillingInfo.LastName ?? "");
                    request.Add("x_address", card.CardBillingInfo.Addr1 ?? "");
                    request.Add("x_zip", card.CardBillingInfo.ZipCode ?? "");
                }
            }
            string reply;
            using (WebClient client = new WebClient())
                reply = Encoding.UTF8.GetString(client.UploadValues(url, "POST", request));

            CCTxnResponse response = new CCTxnResponse(reply, delim, APIType);
            switch (response.ResponseCode)
            {
                case "1": ResponseCode = ResponseType.Approved; break;
                case "2": ResponseCode = ResponseType.Declined; break;
                default: ResponseCode = ResponseType.ErrorResponse; break;
            }
            ResponseMsg = response.ResponseReasonText;
            AuthValue = response.AuthCode;
            if (ResponseCode == ResponseType.Approved && Type != ePTransactionType.PRIOR_AUTH_CAPTURE && Type != ePTransactionType.VOID)
                TransactionID = AConv.ToInt(response.TxansID);
            if (ResponseCode == ResponseType.Approved && TransactionID == 0) TransactionID = AConv.ToInt(response.TxansID);
            if (JObcase != null && CaseID == 0) CaseID = JObcase.ID;
            Status = ResponseCode == ResponseType.Approved ? ePaymentStatus.Successed : (ResponseCode == ResponseType.Declined ? ePaymentStatus.Declined : ePaymentStatus.Failed);
            TransactionDate = DateTime.Now;
            MachineIDentity = Environment.MachineName;
            Save(null);
        }

        /// <summary>
        /// A request on the same card and case that refers to this transaction (capture,
        /// void, credit), for the amount given.
        /// </summary>
        public virtual ePaymentLog GetAdjustmentItem(decimal NewAmount)
        {
            ePaymentLog item = new ePaymentLog(CreditCardID, CaseID, NewAmount, true);
            item.CasePaymentID = CasePaymentID;
            item.RefTxnID = TransactionID;
            item.JObcase = JObcase;
            item._CreditCard = _CreditCard;
            return item;
        }

        /// <summary>
        /// A separate charge for a tip on the same card; it belongs to no case payment.
        /// </summary>
        public virtual ePaymentLog GetNewTipTxn(decimal TipAmount)
        {
            ePaymentLog item = new ePaymentLog(CreditCardID, CaseID, TipAmount, true);
            item._CreditCard = _CreditCard;
            return item;
        }

        /// <summary>
        /// Records a new status of the transaction (on dcn when given).
        /// </summary>
        public virtual void ChangeStatus(ePaymentStatus NewStatus, ResponseType NewResponse, DataCon dcon)
        {
            Status = NewStatus;
            ResponseCode = NewResponse;
            DbTools.ExecuteNonQuery("Update CCProccessingLog Set Status=@Status , ResponseCode=@ResponseCode where ID=@ID", DataCon.ConnectionString,
                new IDataParameter[] { new SqlParameter("Status", (int)NewStatus), new SqlParameter("ResponseCode", (int)NewResponse), new SqlParameter("ID", ID) }, dcon);
        }
        #endregion

        #region Data access
        /// <summary>
        /// The last accepted request of the given type made for a case payment, or null.
        /// </summary>
        public static ePaymentLog GetTxnItem(int CasePaymentID, ePTransactionType TxnType)
        {
            using (IDataReader reader = DbTools.ExecuteReader(BaseSqL + " where CasePaymentID=@CasePaymentID and Type=@Type and Status Not In (@Failed , @Declined) Order By ID Desc",
                new IDataParameter[] { new SqlParameter("CasePaymentID", CasePaymentID), new SqlParameter("Type", (int)TxnType),
                    new SqlParameter("Failed", (int)ePaymentStatus.Failed), new SqlParameter("Declined", (int)ePaymentStatus.Declined) },
                DataCon.ConnectionString))
                while (reader.Read())
                {
                    ePaymentLog log = new ePaymentLog();
                    log.Fill(reader);
                    return log;
                }
            return null;
        }

        public virtual bool Load(int LogID)
        {
            return LoadRow(Fill, null, BaseSqL + " where ID=@ID", new SqlParameter("ID", LogID));
        }

        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            MarkClean();
        }

        /// <summary>
        /// Fills from a row of the card report (ePaymentLogCollection.SearchSQl).
        /// </summary>
        public virtual void FillFromReport(IDataReader reader)
        {
            Fill(reader);
        }
        #endregion
    }
}
