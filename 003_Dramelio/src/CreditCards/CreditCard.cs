using System;
using System.ComponentModel;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.encryption;

namespace Dramelio.CreditCards
{
    /// <summary>
    /// A client's card (table CC). The number is kept encrypted with the cards' key
    /// (CreditCardCollection.PKey), the last four digits in the clear; the holder's
    /// name and address are the card's billing address book entry. Swiped track data are only
    /// held for the charge, never stored.
    /// </summary>
    [Serializable]
    [XmlRoot("CC")]
    [DBTable("CC", new string[] { "ID" }, "ID", CreditCardCollection.PKey)]
    public class CreditCard : TORVARABase
    {
        private AddressBook _CardBillingInfo;

        public CreditCard()
        {
            LastModified = DateTime.Now;
        }

        public CreditCard(int CardID) : this()
        {
            if (CardID > 0) Load(CardID);
        }

        /// <summary>
        /// The stored card with this number (found by its encrypted text), else a new card (ID 0).
        /// </summary>
        public CreditCard(string CardNo) : this()
        {
            LoadRow(Fill, null, "Select * from CC where CCno=@CCno", new SqlParameter("CCno", EncProvider.ECPTString(CardNo, CreditCardCollection.PKey)));
        }

        #region Fields
        [DBField("ID", SqlDbType.Int, false)]
        public virtual int ID { get; set; }

        [DBField("ClientID", SqlDbType.Int, false)]
        public virtual int ClientID { get; set; }

        [DBField("CCno", SqlDbType.VarChar, false, true)]
        public virtual string CCno { get; set; }

        [DBField("Last4Digits", SqlDbType.VarChar, true)]
        [Browsable(false)]
        public virtual string Last4Digits
        {
            // Follows the number once it is known.
            get { return string.IsNullOrEmpty(CCno) ? _Last4Digits : CCno.Length < 4 ? CCno : CCno.Substring(CCno.Length - 4); }
            set { _Last4Digits = value; }
        }
        private string _Last4Digits;

        [DBField("ExpDate", SqlDbType.DateTime, false)]
        public virtual DateTime ExpDate { get; set; }

        [DBField("Type", SqlDbType.Int, false)]
        public virtual CreditCardType Type { get; set; }

        [DBField("ValidCode", SqlDbType.VarChar, true)]
        public virtual string ValidCode { get; set; }

        [DBField("DefaultCard", SqlDbType.Bit, false)]
        public virtual bool DefaultCard { get; set; }

        [DBField("LastModified", SqlDbType.DateTime, false)]
        public virtual DateTime LastModified { get; set; }
        #endregion

        #region Properties
        [Browsable(false), XmlIgnore]
        public virtual string Track1 { get; set; }

        [Browsable(false), XmlIgnore]
        public virtual string Track2 { get; set; }

        /// <summary>
        /// The number with all but the last four digits hidden.
        /// </summary>
        public virtual string MaskedCCno
        {
            get { return string.IsNullOrEmpty(CCno) ? "" : "XXXX-XXXX-XXXX-" + Last4Digits; }
        }

        public virtual string CardHolderName
        {
            get { return CardBillingInfo.FullName; }
        }

        [Browsable(false), XmlIgnore]
        public virtual AddressBook CardBillingInfo
        {
            get { return _CardBillingInfo ?? (_CardBillingInfo = new AddressBook(ID, ContactInfoType.CreditCard, AddressType.Billing, DBContext)); }
        }
        #endregion

        #region Methods
        public virtual bool Load(int CardID)
        {
            return LoadRow(Fill, null, "Select * from CC where ID=@ID", new SqlParameter("ID", CardID));
        }

        /// <summary>
        /// Reads a stored card, decrypting its number.
        /// </summary>
        public virtual void Fill(IDataReader reader)
        {
            this.FillFields(reader);
            CCno = EncProvider.DCPTString(CCno, CreditCardCollection.PKey);
            _CardBillingInfo = null;
            MarkClean();
        }

        public virtual int Save()
        {
            return Save(null);
        }

        /// <summary>
        /// Saves the card and its billing address; the card's kind is read off its number when not
        /// set. Returns 1.
        /// </summary>
        public override int Save(DataCon dcon)
        {
            if (dcon == null) return OnConnection(null, Save);
            if (!string.IsNullOrEmpty(CCno) && Type == CreditCardType.Visa) Type = Validator.GetCardType(CCno);
            LastModified = DateTime.Now;
            base.Save(dcon);
            if (_CardBillingInfo != null) _CardBillingInfo.Save(ID, ContactInfoType.CreditCard, AddressType.Billing, dcon);
            return 1;
        }
        #endregion
    }
}
