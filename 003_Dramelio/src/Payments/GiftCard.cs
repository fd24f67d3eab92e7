using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Exceptions;
using Dramelio.Financial.Accounts;

namespace Dramelio.Payments
{
    /// <summary>
    /// A gift card (table GiftCards), found by its Code. Like other account owners its ID is the
    /// ID of its account (under the gift cards account), and a payment made with it carries that
    /// ID as its PaymentAccountID; what is left is the open balance less those payments. Usage
    /// may be capped per day, week, month and year (0: no cap) and needs a least sub total.
    /// </summary>
    [Serializable]
    [XmlRoot("GiftCards")]
    [DBTable("GiftCards", new string[] { "GiftCardID" }, "")]
    public class GiftCard : TORVARABase
    {
        public const string AccountSuffix = "GFCard";

        public GiftCard()
        {
            Code = "";
            CardName = "";
            PhoneNumber = "";
            ExpireDate = DateTime.Today.AddYears(1);
        }

        public GiftCard(int GiftCardID) : this()
        {
            if (GiftCardID > 0) Load("GiftCardID", GiftCardID);
        }

        public GiftCard(string Code) : this()
        {
            Load(Code);
        }

        #region Fields
        [DBField("GiftCardID", SqlDbType.Int, false)]
        [Browsable(false)]
        public virtual int GiftCardID { get; set; }

        [DBField("Code", SqlDbType.VarChar, false)]
        public virtual string Code { get; set; }

        [DBField("CardName", SqlDbType.VarChar, true)]
        public virtual string CardName { get; set; }

        [DBField("PhoneNumber", SqlDbType.VarChar, true)]
        public virtual string PhoneNumber { get; set; }

        [DBField("OpenBalance", SqlDbType.Decimal, false)]
        public virtual decimal OpenBalance { get; set; }

        [DBField("MaxUsageDaily", SqlDbType.Decimal, false)]
        public virtual decimal MaxUsageDaily { get; set; }

        [DBField("MaxUsageWeekly", SqlDbType.Decimal, false)]
        public virtual decimal MaxUsageWeekly { get; set; }

        [DBField("MaxUsageMonthly", SqlDbType.Decimal, false)]
        public virtual decimal MaxUsageMonthly { get; set; }

        [DBField("MaxUsageYearly", SqlDbType.Decimal, false)]
        public virtual decimal MaxUsageYearly { get; set; }

        [DBField("MinSubTotal", SqlDbType.Decimal, false)]
        public virtual decimal MinSubTotal { get; set; }

        [DBField("ExpireDate", SqlDbType.DateTime, false)]
        public virtual DateTime ExpireDate { get; set; }
        #endregion

        /// <summary>
        /// What is left on the card: the open balance less what has been paid with it. Setting it
        /// sets the open balance that leaves this much.
        /// </summary>
        [XmlIgnore]
        public virtual decimal Balance
        {
            get { return OpenBalance - Used; }
            set { OpenBalance = value + Used; }
        }

        /// <summary>
        /// What has been paid with the card, nothing for a card not saved yet.
        /// </summary>
        private decimal Used
        {
            get { return GiftCardID == 0 ? 0 : UsedSince(DateTime.MinValue, null); }
        }

        #region Methods
        private bool Load(string column, object value)
        {
            return LoadRow(r => { this.FillFields(r); MarkClean(); }, null, "Select * from GiftCards where " + column + "=@Value", new SqlParameter("Value", value));
        }

        /// <summary>
        /// Reads the card with this code; false when there is none.
        /// </summary>
        public virtual bool Load(string Code)
        {
            return !string.IsNullOrEmpty(Code) && Load("Code", Code.Trim());
        }

        /// <summary>
        /// What has been paid with the card since a time (all of it for DateTime.MinValue).
        /// </summary>
        private decimal UsedSince(DateTime from, DataCon dcon)
        {
            string sql = "Select Sum(CP.Amount) from CasePayments CP Inner Join Cases On Cases.ID = CP.CaseID where CP.PaymentAccountID=@ID and CP.Status=@Active";
            if (from != DateTime.MinValue) sql += " and Cases.OpenDate >= @From";
            return AConv.ToDecimal(DbTools.ExecuteScaller(sql, new IDataParameter[] { new SqlParameter("ID", GiftCardID),
                new SqlParameter("Active", (object)(int)ObjectStatus.Active), new SqlParameter("From", from == DateTime.MinValue ? DateTime.Today : from) },
                DataCon.ConnectionString, dcon));
        }

        /// <summary>
        /// Throws when Amount may not be paid with the card on a case of this sub total: no such
        /// card, expired, sub total too low, not enough left, or over a usage cap.
        /// </summary>
        public virtual void Validate(decimal Amount, decimal SubTotal, DataCon dcon)
        {
            if (GiftCardID == 0) throw new TORVARAExecption("Gift Card Does not exist");
            if (ExpireDate.Date < DateTime.Today) throw new TORVARAExecption("The gift card has expired");
            if (SubTotal < MinSubTotal) throw new TORVARAExecption("The gift card is for a sub total of " + MinSubTotal.ToString("C") + " or more");
            if (OpenBalance - UsedSince(DateTime.MinValue, dcon) < Amount) throw new TORVARAExecption("There is not enough balance on the gift card");
            DateTime today = DateTime.Today;
            CheckCap(MaxUsageDaily, today, Amount, "day", dcon);
            CheckCap(MaxUsageWeekly, today.AddDays(-(int)today.DayOfWeek), Amount, "week", dcon);
            CheckCap(MaxUsageMonthly, new DateTime(today.Year, today.Month, 1), Amount, "month", dcon);
            CheckCap(MaxUsageYearly, new DateTime(today.Year, 1, 1), Amount, "year", dcon);
        }

        private void CheckCap(decimal cap, DateTime from, decimal amount, string period, DataCon dcon)
        {
            if (cap > 0 && UsedSince(from, dcon) + amount > cap)
                throw new TORVARAExecption("The gift card can be used for " + cap.ToString("C") + " a " + period);
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// A new card gets its account first and takes its ID; a code already used is refused.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (dcon == null) return OnConnection(null, Save);
            if (GiftCardID == 0)
            {
                if (string.IsNullOrEmpty(Code)) throw new TORVARAExecption("The gift card has no code");
                if (AConv.ToInt(DbTools.ExecuteScaller("Select Count(*) from GiftCards where Code=@Code",
                    new IDataParameter[] { new SqlParameter("Code", Code) }, DataCon.ConnectionString, dcon)) > 0)
                    throw new TORVARAExecption("There is already a gift card with the code " + Code);
                GiftCardID = AccountCollection.CreateObjectAccount(0, AccountSuffix, Code, Code, DocumentType.Financial, ChartAccountType.Payable,
                    OpenBalance, Accountant.GetDefaultSysAccount(DefaultAccountType.GiftCards).AccountID, dcon).AccountID;
                DBContext = dcon;
                DbTools.AssignParameters(this, DataCon.ExceCom.Insert);
                dcon.Open(IsolationLevel.ReadCommitted);
                dcon.CommandText = InsertStatment;
                dcon.CommandType = CommandType.Text;
                dcon.ExecuteNonQuery();
                MarkClean();
            }
            else
                base.Save(dcon);
            return 1;
        }

        public virtual void Delete()
        {
            if (GiftCardID != 0 && UsedSince(DateTime.MinValue, null) > 0)
                throw new TORVARAExecption("The gift card has been used, you cannot delete it");
            Delete(null, "");
        }

        /// <summary>
        /// Makes the cards numbered StartNo to EndNo (the number is the code), each with the same
        /// balance, caps and expiry; numbers already used are passed over.
        /// </summary>
        public static void CreateGiftCards(long StartNo, long EndNo, decimal Amount, decimal MaxUsageDaily, decimal MaxUsageWeekly,
            decimal MaxUsageMonthly, decimal MaxUsageYearly, decimal MinSubTotal, DateTime ExpireDate)
        {
            if (EndNo < StartNo) throw new TORVARAExecption("The last number is before the first");
            for (long no = StartNo; no <= EndNo; no++)
            {
                GiftCard card = new GiftCard();
                if (card.Load(no.ToString())) continue;
                card.Code = no.ToString();
                card.OpenBalance = Amount;
                card.MaxUsageDaily = MaxUsageDaily;
                card.MaxUsageWeekly = MaxUsageWeekly;
                card.MaxUsageMonthly = MaxUsageMonthly;
                card.MaxUsageYearly = MaxUsageYearly;
                card.MinSubTotal = MinSubTotal;
                card.ExpireDate = ExpireDate;
                card.Save();
            }
        }
        #endregion
    }
}
