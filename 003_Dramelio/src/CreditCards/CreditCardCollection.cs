/*
 * Keeps a client's stored credit cards in a list that is loaded from the CC table by client ID,
 * and saves them back one card at a time. Adding a card checks for a duplicate number and applies
 * a default-card rule. The duplicate check encrypts the number with PKey and looks in both the
 * database and the cards already in memory. ParseISOData builds a card from magnetic-stripe track
 * text: track 1 gives the number, expiry, service code and name parts, and track 2 fills in a
 * missing number and overrides the expiry. A static helper settles unsettled payment transactions,
 * and an extension method picks a default card from any card collection.
 */
using System;
using System.Data;
using Dramelio.Data.encryption;
using System.Collections.Generic;
using Dramelio.Data;
using Dramelio.Common;
using Dramelio.Exceptions;
using System.Linq;

namespace Dramelio.CreditCards
{

    [Serializable]
    public class CreditCardCollection : GList<CreditCard>
    {
        /// <summary>
        /// ISFound matches database rows only if their CCno values were encrypted with this same
        /// key.
        /// </summary>
        internal const string PKey = "ENCRYPTION_KEY_PLACEHOLDER";
        /// <summary>
        /// True only while Load reads rows; the seven-argument Add skips its duplicate lookup while
        /// it is set.
        /// </summary>
        bool waitLoading = false;
        public CreditCardCollection()
            : base()
        {
        }
        public CreditCardCollection(int ClientID)
            : base()
        {
            // Loading in the constructor means a ClientID of 0 gives an empty collection with no
            // database call.
            Load(ClientID);
        }
        public void Load(int ClientID)
        {
            if (ClientID == 0)
                return;
           DataCon _dbCon = new DataCon(DataCon.ConnectionString);
            _dbCon.Init("select * from CC where ClientID = " + ClientID.ToString());
            _dbCon.ExecuteReader();
            // Clear runs only after the query has executed, so if the query throws, the cards
            // already in the list are kept.
            Clear();
            waitLoading = true;
            // Each row becomes one CreditCard through Fill and the base one-argument Add, so no
            // duplicate or default-card check runs here.
            while (_dbCon.Rd.Read())
            {
                CreditCard _card = new CreditCard();
                _card.Fill(_dbCon.Rd);
                Add(_card);
            }
            waitLoading = false;
            _dbCon.Close();
            _dbCon.Dispose();
        }
        public virtual bool Save(int ClientID)
        {
            // Every card gets ClientID before its own Save. Only the last card's result decides
            // the return value, and an empty collection returns false.
            int _ret = 0;
            foreach (CreditCard card in this)
            {
                card.ClientID = ClientID;
                _ret = card.Save();
            }
            return _ret == 1;
        }
        public virtual bool ISFound(string CardNo)
        {
            DataSet _ds = new DataSet();
            // The number is encrypted with PKey and its single quotes are doubled before it goes
            // into the query, so it is compared exactly with the encrypted CCno column.
            string _vecrypted = EncProvider.ECPTString(CardNo.ToString(), PKey);
            string _escaped = _vecrypted == null ? null : _vecrypted.Replace("'", "''");
            _ds = Services.FillDataSet("Select ID from CC where CCno='" + _escaped + "'", false);
            if (_ds.Tables[0].Rows.Count > 0)
            {
                return true;
            }
            else
            {
                // When the database has no such row, the cards in memory, including unsaved ones,
                // are compared with the same encrypted string.
                foreach (CreditCard _c in this)
                {
                    if (_c.CCno == _vecrypted) { return true; }
                }
                return false;

            }
        }
        public CreditCard Add(CreditCardType Type, string CardNo, DateTime ExpDate, DateTime LastModified, string ValidCode, int ClientID, bool DefaultCard)
        {
            // Outside loading, every call runs a database lookup, and a number that is found
            // throws TORVARAExecption before anything is changed.
            if (!waitLoading)
            {
                if (ISFound(CardNo))
                {
                    TORVARAExecption _eCard = new TORVARAExecption("There is already a card with the same #");
                    throw _eCard;
                }
            }
            CreditCard _c = new CreditCard();
            _c.Type = Type;
            _c.ExpDate = ExpDate;
            _c.CCno = CardNo;
            _c.ValidCode = ValidCode;
            _c.LastModified = LastModified;
            _c.ClientID = ClientID;
            // With DefaultCard false, the new card still becomes the default if no card in the
            // list is flagged. The first card added to an empty list is therefore always the
            // default.
            if (!DefaultCard)
            {
                bool ISDefaultCardFound = false;
                foreach (CreditCard C in this)
                {
                    if (C.DefaultCard)
                    {
                        ISDefaultCardFound = true;
                    }
                }
                if (!ISDefaultCardFound)
                {
                    _c.DefaultCard = true;

                }
            }
            else
            {
                // Passing true sets the flag without clearing it on other cards.
                _c.DefaultCard = DefaultCard;
            }
            // This resolves to the base list's one-argument Add, not this overload, so it does not
            // recurse.
            this.Add(_c);
            return _c;
        }
        public static CreditCard ParseISOData(string Tk1, string Tk2, string Tk3)
        {
            if (string.IsNullOrEmpty(Tk1))
                throw new Exception("Invalid track 1 data ");
            if (string.IsNullOrEmpty(Tk2))
                throw new Exception("Invalid track 1 data ");
            else
            {
                CreditCard _ret = new CreditCard();
                byte[] _encrypted = null;
                // Track 1 is split on '^' into format code plus number, name, and expiry plus
                // service code. "B4111111111111111^DOE/JOHN A.MR^2512101999" gives
                // "B4111111111111111", "DOE/JOHN A.MR" and "2512101999".
                string[] _tk1Split = Tk1.Trim().Split("^".ToCharArray());
                if (_tk1Split.Length == 3 && _tk1Split[0].Length > 0 && _tk1Split[0][0] == System.Convert.ToChar("B"))
                {

                    if (_tk1Split[0].Length > 1)
                    {
                        // Drops the leading 'B', which gives "4111111111111111".
                        _ret.CCno = _tk1Split[0].Substring(1);
                    }
                    if (_tk1Split[2].Length > 3)
                    {

                        // YYMM: "2512" gives year 25 + 2000 = 2025 and month 12, so ExpDate is 1
                        // December 2025. A month outside 1 to 12 makes the DateTime constructor
                        // throw.
                        string _dest = _tk1Split[2].Substring(0, 4);
                        int _year = AConv.ToInt(_dest.Substring(0, 2));
                        int _month = AConv.ToInt(_dest.Substring(2));
                        _year += 2000;
                        _ret.ExpDate = new DateTime(_year, _month, 1);
                    }
                    if (_tk1Split[2].Length > 6)
                    {
                        // The three characters after the expiry, "101" in the example, are stored
                        // in Attn.
                        _ret.CardBillingInfo.Attn = _tk1Split[2].Substring(4, 3);
                    }
                    if (_tk1Split[2].Length > 7)
                    {
                        _encrypted = StringToByteArray(_tk1Split[2].Substring(7));
                    }
                    // With exactly one '/', "DOE/JOHN A.MR" gives Notes "DOE" and FirstName
                    // "JOHN". Because "A.MR" holds a dot, it also gives MiddleName "A" and
                    // Nationality "MR".
                    string[] _temp = _tk1Split[1].Trim().Split("/".ToCharArray());
                    if (_temp.Length == 2)
                    {
                        // For numbers starting with "59", the first three characters of the part
                        // before '/' are dropped before it goes to Notes. If that part is exactly
                        // three characters long, Notes becomes empty.
                        if (_ret.CCno.StartsWith("59", StringComparison.Ordinal))
                        {
                            if (_temp[0].Length > 2)
                            {
                                _ret.CardBillingInfo.Notes = _temp[0].Substring(3).Trim();
                            }
                        }
                        else
                        {

                            _ret.CardBillingInfo.Notes = _temp[0].Trim();
                        }
                        string[] _temp2 = _temp[1].Trim().Split(" ".ToCharArray());
                        if (_temp2 != null)
                        {
                            _ret.CardBillingInfo.FirstName = _temp2[0].Trim();
                        }
                        if (_temp2.Length > 1)
                        {
                            string[] _temp3 = _temp2[1].Trim().Split(".".ToCharArray());
                            if (_temp3.Length < 2)
                            {
                                _ret.CardBillingInfo.MiddleName = _temp2[1].Trim();
                            }
                            else
                            {
                                _ret.CardBillingInfo.MiddleName = _temp3[0].Trim();
                                _ret.CardBillingInfo.Nationality = _temp3[1].Trim();
                            }
                        }
                    }
                    else
                    {
                        // Without exactly one '/', the name is read as space-separated words. The
                        // first word is FirstName, followed by either LastName or MiddleName then
                        // LastName, and an optional fourth word becomes Nationality. "JOHN A DOE"
                        // gives JOHN, A and DOE.
                        string[] _temp2 = _tk1Split[1].Trim().Split(" ".ToCharArray());
                        if (_temp2.Length > 0)
                        {
                            _ret.CardBillingInfo.FirstName = _temp2[0].Trim(); //IT Might be vice Versa
                            if (_temp2.Length == 2)
                            {
                                _ret.CardBillingInfo.LastName = _temp2[1].Trim();
                            }
                            else if (_temp2.Length > 2)
                            {
                                _ret.CardBillingInfo.MiddleName = _temp2[1].Trim();
                                _ret.CardBillingInfo.LastName = _temp2[2].Trim();
                                if (_temp2.Length > 3)
                                {
                                    _ret.CardBillingInfo.Nationality = _temp2[3].Trim();
                                }
                            }
                        }
                    }
                }
                else if (_tk1Split.Length == 3 && _tk1Split[0].Length <= 0)
                {
                    string[] _temp = _tk1Split[1].Trim().Split("/".ToCharArray());
                    if (_temp.Length == 2)
                    {
                        if (_ret.CCno != null && _ret.CCno.StartsWith("59", StringComparison.Ordinal))
                        {
                            if (_temp[0].Length > 2)
                            {
                                _ret.CardBillingInfo.Notes = _temp[0].Substring(3).Trim();
                            }
                        }
                        else
                        {

                            _ret.CardBillingInfo.LastName = _temp[0].Trim();
                        }
                        string[] _temp2 = _temp[1].Trim().Split(" ".ToCharArray());
                        if (_temp2 != null)
                        {
                            _ret.CardBillingInfo.FirstName = _temp2[0].Trim();
                        }
                        if (_temp2.Length > 1)
                        {
                            string[] _temp3 = _temp2[1].Trim().Split(".".ToCharArray());
                            if (_temp3.Length < 2)
                            {
                                _ret.CardBillingInfo.MiddleName = _temp2[1].Trim();
                            }
                            else
                            {
                                _ret.CardBillingInfo.MiddleName = _temp3[0].Trim();
                                _ret.CardBillingInfo.Nationality = _temp3[1].Trim();
                            }
                        }
                    }
                    else
                    {
                        string[] _temp2 = _tk1Split[1].Trim().Split(" ".ToCharArray());
                        if (_temp2.Length > 0)
                        {
                            _ret.CardBillingInfo.FirstName = _temp2[0].Trim(); //IT Might be vice Versa
                            if (_temp2.Length == 2)
                            {
                                _ret.CardBillingInfo.LastName = _temp2[1].Trim();
                            }
                            else if (_temp2.Length > 2)
                            {
                                _ret.CardBillingInfo.MiddleName = _temp2[1].Trim();
                                _ret.CardBillingInfo.LastName = _temp2[2].Trim();
                                if (_temp2.Length > 3)
                                {
                                    _ret.CardBillingInfo.Nationality = _temp2[3].Trim();
                                }
                            }
                        }
                    }
                }
                // Track 2 is split on '='. "4111111111111111=25121011234" gives the number and
                // "25121011234". A track with no '=' throws IndexOutOfRangeException at
                // _tk2Split[1].
                string[] _tk2Split = Tk2.Trim().Split("=".ToCharArray());
                if (_ret.CCno == null || _ret.CCno.Length == 0)
                {
                    _ret.CCno = _tk2Split[0].Trim();
                }
                // This runs after track 1, so a track 2 value of at least four characters replaces
                // any expiry taken from track 1.
                if (_tk2Split[1].Length > 3)
                {

                    string _dest = _tk2Split[1].Substring(0, 4);
                    int _year = AConv.ToInt(_dest.Substring(0, 2));
                    int _month = AConv.ToInt(_dest.Substring(2));
                    _year += 2000;
                    _ret.ExpDate = new DateTime(_year, _month, 1);
                }
                // Falls back to the three characters after the track 2 expiry, "101" in the
                // example. Fewer than seven characters after '=' make Substring throw.
                if (_ret.CardBillingInfo.Notes == null)
                {
                    _ret.CardBillingInfo.Notes = _tk2Split[1].Substring(4, 3);
                }
                // The card type is derived from the final number, whichever track supplied it.
                _ret.Type = Common.Validator.GetCardType(_ret.CCno);

                return _ret;
            }
        }

        private static byte[] StringToByteArray(string source)
        {
            // Each character becomes one ASCII byte, and any non-ASCII character becomes '?'.
            byte[] retVal = System.Text.Encoding.ASCII.GetBytes(source);
            return retVal;
        }
        /// <summary>
        /// Settles the authorizations not yet captured of the cases not yet archived, as one batch.
        /// </summary>
        public static void SettleOpenedCases()
        {
            // Uses Services.ConnectionString, whereas Load connects through
            // DataCon.ConnectionString.
            ePaymentLogCollection txns = ePaymentFunctions.GetUnsettledTxns(new DataCon(Common.Services.ConnectionString));
            txns.SettleTxns();
        }
    }

    public static class CreditCardCollectionExtension
    {
        public static CreditCard GetDefaultCard(this ICollection<CreditCard> sender)
        {
            // Returns the first card flagged DefaultCard in enumeration order. Otherwise it
            // returns the first card, or null when the collection is empty.
            foreach (CreditCard item in sender)
            {
                if (item.DefaultCard)
                    return item;
            }
            return sender.Count > 0 ? sender.ToList()[0] : null;
        }
    }
}
