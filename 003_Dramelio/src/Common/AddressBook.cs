/*
 * Maps one row of the addressBook table onto an AddressBook object through DBField attributes, and
 * adds loading, saving, searching and text formatting on top of the base class's Fill and Save.
 * Rows are found by the triple ItemID, ItemType and Type, which Load, CheckExist and Save all set
 * or query. The FullAddressOnly setter parses free text: numeric tokens are looked up in a
 * ZipCodes table by GetByZip, and SetZipInfo rewrites City, State, ZipCode and the address lines
 * when a match is found; otherwise tokens are spread over Addr1 to Addr5 by position. The getters
 * go the other way, joining the non-blank parts into newline-separated text. GetSearchSQL builds a
 * parameterized query from whichever fields of a criteria object are set.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Web;
using System.Windows.Forms;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Search;
using Dramelio.Data.Tools;
using System.Collections;
using System.Text;


namespace Dramelio.Common
{
    [Serializable]
    [DBTable("addressBook", new string[] {"ID"}, "ID")]
    public partial class AddressBook : TORVARABase
    {
        #region Declare local variable

        // Backing fields, one per mapped property; none is set at construction, so strings start
        // null, enums at their zero value and _pBirthDate at default(DateTime).
        private int _pID;
        private string _pNationality;
        private string _pAddr1;
        private string _pAddr2;
        private string _pAddr3;
        private string _pAddr4;
        private string _pAddr5;
        private string _pCity;
        private ContactInfoGenderType _pGender;
        private DateTime _pBirthDate;
        private string _pLastName;
        private string _pMiddleName;
        private string _pFirstName;
        private string _pCountry;
        private string _pState;
        private string _pZipCode;
        private string _pNotes;
        private string _pPhone;
        private string _pFax;
        private string _pCompanyName;
        private string _pAttn;
        private string _pEmail;
        private int _pItemID;
        private ContactInfoType _pItemType;
        private AddressType _ptype;

        #endregion

        #region Public Property

        // Row key of the table; MergeWith copies it from the merged item in every case.
        [DBField("ID", SqlDbType.Int, false, false)]
        public virtual int ID
        {
            set { _pID = value; }
            get { return _pID; }
        }

        [DBField("Nationality", SqlDbType.VarChar, true)]
        public virtual string Nationality
        {
            set { _pNationality = value; }
            get { return _pNationality; }
        }

        [DBField("Addr1", SqlDbType.VarChar, true)]
        public virtual string Addr1
        {
            set { _pAddr1 = value; }
            get { return _pAddr1; }
        }

        [DBField("Addr2", SqlDbType.VarChar, true)]
        public virtual string Addr2
        {
            set { _pAddr2 = value; }
            get { return _pAddr2; }
        }

        [DBField("Addr3", SqlDbType.VarChar, true)]
        public virtual string Addr3
        {
            set { _pAddr3 = value; }
            get { return _pAddr3; }
        }

        [DBField("Addr4", SqlDbType.VarChar, true)]
        public virtual string Addr4
        {
            set { _pAddr4 = value; }
            get { return _pAddr4; }
        }

        [DBField("Addr5", SqlDbType.VarChar, true)]
        public virtual string Addr5
        {
            set { _pAddr5 = value; }
            get { return _pAddr5; }
        }

        [DBField("city", SqlDbType.VarChar, true)]
        public virtual string City
        {
            set { _pCity = value; }
            get { return _pCity; }
        }

        [DBField("Gender", SqlDbType.Int, true)]
        public virtual ContactInfoGenderType Gender
        {
            set { _pGender = value; }
            get { return _pGender; }
        }

        [DBField("BirthDate", SqlDbType.DateTime, true)]
        public virtual DateTime BirthDate
        {
            set { _pBirthDate = value; }
            get { return _pBirthDate; }
        }

        [DBField("LastName", SqlDbType.VarChar, true)]
        public virtual string LastName
        {
            set { _pLastName = value; }
            get { return _pLastName; }
        }

        [DBField("MiddleName", SqlDbType.VarChar, true)]
        public virtual string MiddleName
        {
            set { _pMiddleName = value; }
            get { return _pMiddleName; }
        }

        [DBField("FirstName", SqlDbType.VarChar, true)]
        public virtual string FirstName
        {
            set { _pFirstName = value; }
            get { return _pFirstName; }
        }

        [DBField("Country", SqlDbType.VarChar, true)]
        public virtual string Country
        {
            set { _pCountry = value; }
            get { return _pCountry; }
        }

        [DBField("State", SqlDbType.VarChar, true)]
        public virtual string State
        {
            set { _pState = value; }
            get { return _pState; }
        }

        [DBField("ZipCode", SqlDbType.VarChar, true)]
        public virtual string ZipCode
        {
            set { _pZipCode = value; }
            get { return _pZipCode; }
        }

        [DBField("Notes", SqlDbType.VarChar, true)]
        public virtual string Notes
        {
            set { _pNotes = value; }
            get { return _pNotes; }
        }

        [DBField("Phone", SqlDbType.VarChar, true)]
        public virtual string Phone
        {
            set { _pPhone = value; }
            get { return _pPhone; }
        }

        [DBField("Fax", SqlDbType.VarChar, true)]
        public virtual string Fax
        {
            set { _pFax = value; }
            get { return _pFax; }
        }

        [DBField("CompanyName", SqlDbType.VarChar, true)]
        public virtual string CompanyName
        {
            set { _pCompanyName = value; }
            get { return _pCompanyName; }
        }

        [DBField("Attn", SqlDbType.VarChar, true)]
        public virtual string Attn
        {
            set { _pAttn = value; }
            get { return _pAttn; }
        }

        [DBField("Email", SqlDbType.VarChar, true)]
        public virtual string Email
        {
            set { _pEmail = value; }
            get { return _pEmail; }
        }

        // ItemID, ItemType and Type together, not ID, form the lookup key used by Load, CheckExist
        // and Save.
        [DBField("ItemID", SqlDbType.Int, false)]
        public virtual int ItemID
        {
            set { _pItemID = value; }
            get { return _pItemID; }
        }

        [DBField("ItemType", SqlDbType.Int, false)]
        public virtual ContactInfoType ItemType
        {
            set { _pItemType = value; }
            get { return _pItemType; }
        }

        [DBField("type", SqlDbType.VarChar, false)]
        public virtual AddressType Type
        {
            set { _ptype = value; }
            get { return _ptype; }
        }

        #endregion

        // Delegates to the base Fill, the same call Load makes after each Read.
        public virtual void FillReader(IDataReader Dr)
        {
            this.Fill(Dr);
        }
    }
}

namespace Dramelio.Common
{
    public partial class AddressBook
    {
        public AddressBook()
        {
        }

        /// <summary>
        /// Loads straight away through Load and discards its result, so an ItemID of 0 or a key
        /// with no row leaves an object with only the three key properties set.
        /// </summary>
        public AddressBook(int ItemID, ContactInfoType ContactType, AddressType addType, DataCon dcn)
        {
            Load(ItemID, ContactType, addType, dcn);
        }

        #region Sub Class

        /// <summary>
        /// Result of a ZipCodes lookup; the default value from new ZipRecord() has a null State,
        /// which GetByZip returns for an unknown zip and which SetZipInfo and the FullAddressOnly
        /// setter read as not found.
        /// </summary>
        private struct ZipRecord
        {
            public readonly string City;
            public readonly string State;
            public readonly int zipCode;

            public ZipRecord(string State, int ZipCode, string City)
            {
                this.State = State;
                zipCode = ZipCode;
                this.City = City;
            }
        }

        #endregion

        #region Public Method

        public virtual string FullName
        {
            get
            {
                // Joins the non-null name parts; a non-empty middle or last name is wrapped in
                // spaces, so 'Ann', 'B', 'Cole' gives 'Ann B  Cole ' with a double and a trailing
                // space, and all three null gives null.
                string retVal = null;
                if (FirstName != null)
                    retVal = FirstName;
                if (MiddleName != null)
                    retVal += (MiddleName.Length > 0 ? " " + MiddleName + " " : "");
                if (LastName != null)
                    retVal += (LastName.Length > 0 ? " " + LastName + " " : "");
                return retVal;
            }
            set
            {
                // A null value throws here. The trimmed text is split on single spaces: word one
                // is FirstName, word two MiddleName, and the rest are rejoined with spaces into
                // LastName, so 'Mary Ann de la Cruz' gives Mary, Ann and 'de la Cruz'. Missing
                // parts become empty strings, and repeated spaces yield empty tokens, so 'A  B'
                // gives A, '' and B.
                value = value.Trim();
                string[] st = value.Split(Convert.ToChar(" "));
                FirstName = st.Length < 1 ? "" : st[0];
                MiddleName = st.Length < 2 ? "" : st[1];
                LastName = st.Length < 3 ? "" : st[2];
                if (st.Length > 3)
                {
                    for (int i = 3; i <= st.Length - 1; i++)
                        LastName = LastName + " " + st[i];
                }
            }
        }

        public virtual string FullAddressOnly
        {
            get
            {
                // Non-blank address lines each end with a newline; City, State and ZipCode follow
                // on one line, each skipped if its text already occurs earlier (ordinal,
                // case-sensitive), and Country goes on its own line. Example: Addr1 '12 Main St',
                // City 'Springfield', State 'IL', ZipCode '62701' gives '12 Main St\nSpringfield
                // IL 62701'.
                string retVal = "";
                try
                {
                    if (Addr1 != null &&  !string.IsNullOrEmpty(Addr1.Trim()))
                        retVal = retVal + Addr1 + "\n";
                    if (Addr2 != null && !string.IsNullOrEmpty(Addr2.Trim()))
                        retVal = retVal + Addr2 + "\n";
                    if (Addr3 != null && !string.IsNullOrEmpty(Addr3.Trim()))
                        retVal = retVal + Addr3 + "\n";
                    if (Addr4 != null && !string.IsNullOrEmpty(Addr4.Trim()))
                        retVal = retVal + Addr4 + "\n";
                    if (Addr5 != null && !string.IsNullOrEmpty(Addr5.Trim()))
                        retVal = retVal + Addr5 + "\n";

                    // The substring check keeps a city that SetZipInfo already placed in an
                    // address line, such as 'Springfield,', from appearing a second time.
                    if (City != null && !string.IsNullOrEmpty(City.Trim()) && retVal.IndexOf(City, StringComparison.Ordinal) == -1)
                        retVal = retVal + City + " ";

                    if (State != null && !string.IsNullOrEmpty(State.Trim()) && (retVal.IndexOf(State, StringComparison.Ordinal) == -1))
                        retVal = retVal + State + " ";

                    if (ZipCode != null && !string.IsNullOrEmpty(ZipCode.Trim()) && (retVal.IndexOf(ZipCode, StringComparison.Ordinal) == -1))
                        retVal = retVal + ZipCode + " ";

                    if (Country != null && !string.IsNullOrEmpty(Country.Trim()) && (retVal.IndexOf(Country, StringComparison.Ordinal) == -1))
                        retVal = retVal + "\n" + Country;
                    // Replace runs a single pass, so four spaces become two; Trim then drops the
                    // trailing space left after the last city, state or zip part.
                    retVal = retVal.Replace("  ", " ");
                    retVal = retVal.Trim();
                }
                catch
                {
                }
                // Any exception inside the try is swallowed and the text built up to that point is
                // returned, or the empty string when nothing is set.
                return retVal;
            }
            // Every token that parses to a positive number is looked up as a zip code, street
            // numbers included. Only a number found as a zip sets the fields from it; a later
            // matching number rewrites the fields set by an earlier one.
            set
            {
                bool refreshed = false;
                // Both separators are the same space character; empty entries are dropped, so runs
                // of spaces produce no empty tokens here.
                string[] s = value.Split(new char[] {Convert.ToChar(" "), ' '}, StringSplitOptions.RemoveEmptyEntries);
                for (int i = 0; i <= s.Length - 1; i++)
                {
                    string zips = s[i];
                    // Commas are stripped so a token such as '62701,' still parses as a number.
                    zips = zips.Replace(",", "");
                    if (Dramelio.Data.AConv.ToInt(zips) <= 0)
                        continue;

                    // SetZipInfo receives the whole original input, not the token, so each match
                    // re-splits the complete text.
                    ZipRecord ret = GetByZip(Dramelio.Data.AConv.ToInt(zips));
                    SetZipInfo(ret, value);
                    // Stays true once any lookup found a state, even if a later token finds
                    // nothing.
                    refreshed = refreshed || ret.State != null;
                }
                // Fallback when no zip is known. Token 0 goes to Addr1 and token 1 to Addr2.
                // Tokens 3 and 4 both write Addr3, so 4 wins, and token 5 goes to Addr4. Token 2
                // and tokens 6 onward are appended to Addr5 with no separator.
                if (!refreshed)
                {
                    for (int i = 0; i <= s.Length - 1; i++)
                    {
                        switch (i)
                        {
                            case 0:

                                Addr1 = s[i];
                                break;
                            case 1:

                                Addr2 = s[i];
                                break;
                            case 3:

                                Addr3 = s[i];
                                break;
                            case 4:

                                Addr3 = s[i];
                                break;
                            case 5:

                                Addr4 = s[i];
                                break;
                            case 2:
                            default:

                                // Addr5 is appended to its existing value rather than reset, and
                                // fields the tokens do not reach keep their old values.
                                if (Addr5 == null)
                                    Addr5 = "";
                                Addr5 = Addr5 + s[i];
                                break;
                        }
                    }
                }
            }
        }

        public string FullAddress
        {
            get
            {
                // Builds a label: an 'Attn: ' line, company, FullName, then the non-blank address
                // lines, each ending in a newline. Unlike FullAddressOnly, parts are not skipped
                // when they repeat earlier text.
                string retVal = "";
                try
                {
                    if (Attn != null && !string.IsNullOrEmpty(Attn))
                        retVal = retVal + "Attn: " + Attn + "\n";

                    if (CompanyName != null && !string.IsNullOrEmpty(CompanyName))
                        retVal = retVal + CompanyName + "\n";

                    // FullName's getter can end in a space, and that space stays before the
                    // newline on this line.
                    if (!string.IsNullOrEmpty(FullName))
                        retVal = retVal + FullName + "\n";

                    if (Addr1 != null && !string.IsNullOrEmpty(Addr1.Trim()))
                        retVal = retVal + Addr1 + "\n";

                    if (Addr2 != null && !string.IsNullOrEmpty(Addr2.Trim()))
                        retVal = retVal + Addr2 + "\n";

                    if (Addr3 != null && !string.IsNullOrEmpty(Addr3.Trim()))
                        retVal = retVal + Addr3 + "\n";

                    if (Addr4 != null && !string.IsNullOrEmpty(Addr4.Trim()))
                        retVal = retVal + Addr4 + "\n";

                    if (Addr5 != null && !string.IsNullOrEmpty(Addr5.Trim()))
                        retVal = retVal + Addr5 + "\n";

                    // Added unconditionally, so a blank line separates the street lines from the
                    // City State ZipCode line.
                    retVal = retVal + "\n";

                    if (City != null && !string.IsNullOrEmpty(City.Trim()))
                        retVal = retVal + City + " ";

                    if (State != null && !string.IsNullOrEmpty(State.Trim()))
                        retVal = retVal + State + " ";

                    if (ZipCode != null && !string.IsNullOrEmpty(ZipCode.Trim()))
                        retVal = retVal + ZipCode + " ";

                    if (Country != null && !string.IsNullOrEmpty(Country.Trim()))
                        retVal = retVal + "\n" + Country;

                    retVal = retVal.Replace("  ", " ");
                    // Trim removes the leading newlines when no earlier line was written, so with
                    // only City 'Austin' set the result is 'Austin'.
                    retVal = retVal.Trim();
                }
                catch (Exception)
                {
                }
                return retVal;
            }
        }

        public virtual bool CheckExist()
        {
            // Counts rows with this object's ItemID, ItemType and Type through the shared
            // DataCon.ConnectionString, not a passed-in connection; true when the count is above
            // zero.
            object retVal = DbTools.ExecuteScaller(
                "select Count(ID) from AddressBook   where itemID=" + ItemID + " and ItemType=" + (int) ItemType +
                " and type=" + (int) Type, null, DataCon.ConnectionString);
            if (AConv.ToInt(retVal) > 0)
                return true;

            return (AConv.ToInt(retVal) > 0);
        }

        /// <summary>
        /// MErge this object with another object.
        /// </summary>
        /// <param name="Item"></param>
        public virtual void MergeWith(AddressBook Item)
        {
            // Most string fields take Item's value when Item's is non-null and differs; a null in
            // Item never clears a field, while an empty string does overwrite. Gender, BirthDate,
            // ItemID, ItemType and Type are not merged, and a null Item throws.
            if ((Item.Addr1 != null ? Addr1 != Item.Addr1 : false))
                Addr1 = Item.Addr1;
            if ((Item.Addr2 != null ? Addr2 != Item.Addr2 : false))
                Addr2 = Item.Addr2;
            if ((Item.Addr3 != null ? Addr3 != Item.Addr3 : false))
                Addr3 = Item.Addr3;
            if ((Item.Addr4 != null ? Addr4 != Item.Addr4 : false))
                Addr4 = Item.Addr4;
            if ((Item.Addr5 != null ? Addr5 != Item.Addr5 : false))
                Addr5 = Item.Addr5;
            if ((Item.Attn != null ? Attn != Item.Attn : false))
                Attn = Item.Attn;
            if ((Item.City != null ? City != Item.City : false))
                City = Item.City;
            if ((Item.CompanyName != null ? CompanyName != Item.CompanyName : false))
                CompanyName = Item.CompanyName;
            if ((Item.Country != null ? Country != Item.Country : false))
                Country = Item.Country;
            if ((Item.Email != null ? Email != Item.Email : false))
                Email = Item.Email;
            if ((Item.Fax != null ? Fax != Item.Fax : false))
                Fax = Item.Fax;
            if ((Item.FirstName != null ? FirstName != Item.FirstName : false))
                FirstName = Item.FirstName;
            if ((Item.MiddleName != null ? MiddleName != Item.MiddleName : false))
                MiddleName = Item.MiddleName;
            if ((Item.Nationality != null ? Nationality != Item.Nationality : false))
                Nationality = Item.Nationality;

            if ((Item.LastName != null ? LastName != Item.LastName : false))
                LastName = Item.LastName;
            if ((Item.Notes != null ? Notes != Item.Notes : false))
                Notes = Item.Notes;
            if ((Item.Phone != null ? Phone != Item.Phone : false))
                Phone = Item.Phone;
            if ((Item.State != null ? State != Item.State : false))
                State = Item.State;
            if ((Item.ZipCode != null ? ZipCode != Item.Addr2 : false))
                ZipCode = Item.ZipCode;
            // Done regardless of the other fields, so this object carries Item's row key
            // afterwards.
            ID = Item.ID;
        }

        #endregion

        #region Private Method

        private void SetZipInfo(ZipRecord ret, string FullAddressInput)
        {
            // A not-found record (null State) leaves every field unchanged.
            if (ret.State == null)
                return;
            // The zip text is the integer's decimal form, and State and City come from the
            // ZipCodes row, overwriting any earlier values.
            ZipCode = ret.zipCode + "";
            State = ret.State;
            City = ret.City;
            FullAddressInput = FullAddressInput.Replace(City, " ");
            // The country check lowercases the input, so 'USA' or 'Usa' sets Country, but the
            // Replace below is case-sensitive and removes only a lowercase 'usa'.
            if (FullAddressInput.ToLower().IndexOf("usa", StringComparison.Ordinal) > -1)
            {
                Country = "USA";
            }

            FullAddressInput = FullAddressInput.Replace("usa", " ");
            // The zip, city and state text are cut from the input, leaving the street part; commas
            // become spaces after the double-space collapse, and Trim only removes spaces at the
            // ends.
            FullAddressInput = FullAddressInput.Replace(ZipCode, " ");
            FullAddressInput = FullAddressInput.Replace(City, " ");
            FullAddressInput = FullAddressInput.Replace(State, " ");
            FullAddressInput = FullAddressInput.Replace("  ", " ");
            FullAddressInput = FullAddressInput.Replace(",", " ");
            FullAddressInput = FullAddressInput.Trim();
            // City and 'State Zip' are put back as separate lines. Example: '12 Main St
            // Springfield IL 62701', with only 62701 found as Springfield, IL, becomes '12 Main
            // St\nSpringfield,\nIL 62701', giving Addr1 '12 Main St', Addr2 'Springfield,' and
            // Addr3 'IL 62701'.
            FullAddressInput = FullAddressInput + "\n" + City + "," + '\n' + State + " " + ZipCode;
            // Reset because every line past the fourth is appended here with no separator; Addr1
            // to Addr4 are written only for lines that exist, so with three lines Addr4 keeps its
            // old value.
            Addr5 = "";
            string[] s = FullAddressInput.Split(new[] { Convert.ToChar("\n") },
                                                StringSplitOptions.RemoveEmptyEntries);
            int k = 0;
            for (int i = 0; i <= s.Length - 1; i++)
            {
                if (s[i] != null)
                    s[i] = s[i].Trim();
                // Blank lines after trimming are skipped without advancing k, so k counts only the
                // lines actually placed.
                if (string.IsNullOrEmpty(s[i]))
                    continue;

                if (k == 0)
                    Addr1 = s[i];
                if (k == 1)
                    Addr2 = s[i];
                if (k == 2)
                    Addr3 = s[i];
                if (k == 3)
                    Addr4 = s[i];
                if (k >= 4)
                {
                    Addr5 = Addr5 + s[i];
                }
                k = k + 1;
            }
        }

        private ZipRecord GetByZip(int ZipCode)
        {
            // Starts from the not-found default; each matching row replaces it, so with several
            // rows the last one read wins.
            ZipRecord retVal = new ZipRecord();
            using (
                IDataReader Dr =
                    DbTools.ExecuteReader("Select State , ZipCode , City from ZipCodes where ZipCode=" + ZipCode,
                                          null, DataCon.ConnectionString))
            {
                while (Dr.Read())
                    retVal = new ZipRecord(Dr.GetString(0), (int) Dr.GetValue(1), Dr.GetString(2));
            }
            return retVal;
        }

        #endregion

        #region Virtual function.

        public virtual bool Save(int itemID, ContactInfoType contactType, AddressType type, DataCon DbHandler = null)
        {
            // When the base dirty flag is clear, nothing is written and true is returned without
            // applying the passed key. Otherwise the key triple is set before the base
            // Save(DbHandler) is called, and only a return of 1 counts as success.
            if (!dirty)
                return true;
            ItemID = itemID;
            Type = type;
            ItemType = contactType;
            return (Save(DbHandler) == 1);
        }

        /// <summary>
        /// Saves under the key the record was loaded or last saved with.
        /// </summary>
        public virtual bool Save()
        {
            // Passes no DbHandler, so the optional parameter's null is used.
            return Save(ItemID, ItemType, Type);
        }

        public virtual bool Load(int itemID, ContactInfoType contactType, AddressType addType, DataCon dcn)
        {
            // The key is stored before the zero check, so even a false return leaves ItemID,
            // ItemType and Type set.
            ItemID = itemID;
            ItemType = contactType;
            Type = addType;
            // An ItemID of 0 returns false and runs no query.
            if (ItemID == 0)
            {
                return false;
            }
            else
            {
                string @where = " where itemID=" + itemID + " and ItemType=" + (int) contactType + " and type=" +
                                (int) addType;
                // The passed DataCon is forwarded along with a flag telling whether one was
                // supplied; the shared connection string is always passed as well.
                using (
                    IDataReader Dr = DbTools.ExecuteReader("select * from addressBook " + @where,
                                                           null, DataCon.ConnectionString, dcn,
                                                           (dcn == null ? false : true)))
                {
                    // Each row is filled into this object in turn, so the last row wins; true is
                    // returned even when no row matched, leaving the fields other than the key as
                    // they were.
                    while (Dr.Read())
                        this.Fill(Dr);
                }
                return true;
            }
        }

        protected internal virtual void FillDataRow(DataRow Dr)
        {
            // Counterpart of FillReader for a DataRow, again through the base Fill.
            this.Fill(Dr);
        }

        public static string GetSearchSQL(ContactInfoType ContactType, AddressBook SearchCritria,
                                          DbFieldCompareType SearchType, ref ArrayList Parms, ref string ConditionSQL)
        {
            // Each set field of SearchCritria adds a test joined by ' and ', and its value is
            // added to Parms, which is created when null and otherwise appended to. Returns the
            // full select of itemID, and ConditionSQL receives just the conditions.
            string sql = null;
            if (Parms == null)
            {
                Parms = new ArrayList();
            }
            string baseSQL = "Select itemID from AddressBook where ";
            if (SearchCritria.Addr1 != null && !string.IsNullOrEmpty(SearchCritria.Addr1))
            {
                // Only Equal, Like, LikeEnd and LikeFront add an Addr1 clause, all three Like
                // kinds with the same text, while the Addr1 parameter is added for every compare
                // type. No ' and ' is needed because Addr1 is the first condition.
                switch (SearchType)
                {
                    case DbFieldCompareType.Equal:
                        sql = sql + " Addr1 =@addr1";
                        break;
                    case DbFieldCompareType.GreaterThan:
                        break;
                    case DbFieldCompareType.GreaterThanOrEqualTo:
                        break;
                    case DbFieldCompareType.IsNot:
                        break;
                    case DbFieldCompareType.Like:
                        sql = sql + " Addr1 Like @addr1";
                        break;
                    case DbFieldCompareType.LikeEnd:
                        sql = sql + " Addr1 Like @addr1";
                        break;
                    case DbFieldCompareType.LikeFront:
                        sql = sql + " Addr1 Like @addr1";
                        break;
                }
                Parms.Add(new SqlParameter("Addr1", SearchCritria.Addr1));
            }

            if (SearchCritria.Addr2 != null && !string.IsNullOrEmpty(SearchCritria.Addr2))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Addr2 =@addr2";
                Parms.Add(new SqlParameter("Addr2", SearchCritria.Addr2));
            }
            if (SearchCritria.Addr3 != null && !string.IsNullOrEmpty(SearchCritria.Addr3))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Addr3 =@addr3";
                Parms.Add(new SqlParameter("Addr3", SearchCritria.Addr3));
            }
            if (SearchCritria.Addr4 != null && !string.IsNullOrEmpty(SearchCritria.Addr4))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Addr4 =@addr4";
                Parms.Add(new SqlParameter("Addr4", SearchCritria.Addr4));
            }
            if (SearchCritria.Addr5 != null && !string.IsNullOrEmpty(SearchCritria.Addr5))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Addr5 =@addr5";
                Parms.Add(new SqlParameter("Addr5", SearchCritria.Addr5));
            }

            if (SearchCritria.Phone != null && !string.IsNullOrEmpty(SearchCritria.Phone))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Phone =@Phone";
                Parms.Add(new SqlParameter("Phone", SearchCritria.Phone));
            }
            if (SearchCritria.Fax != null && !string.IsNullOrEmpty(SearchCritria.Fax))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Fax =@Fax";
                Parms.Add(new SqlParameter("Fax", SearchCritria.Fax));
            }
            if (SearchCritria.Email != null && !string.IsNullOrEmpty(SearchCritria.Email))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Email =@Email";
                Parms.Add(new SqlParameter("Email", SearchCritria.Email));
            }

            if (SearchCritria.City != null && !string.IsNullOrEmpty(SearchCritria.City))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " City =@City";
                Parms.Add(new SqlParameter("City", SearchCritria.City));
            }
            if (SearchCritria.State != null && !string.IsNullOrEmpty(SearchCritria.State))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " State =@State";
                Parms.Add(new SqlParameter("State", SearchCritria.State));
            }
            if (SearchCritria.ZipCode != null && !string.IsNullOrEmpty(SearchCritria.ZipCode))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " ZipCode =@ZipCode";
                Parms.Add(new SqlParameter("ZipCode", SearchCritria.ZipCode));
            }
            if (SearchCritria.Country != null && !string.IsNullOrEmpty(SearchCritria.Country))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Country =@Country";
                Parms.Add(new SqlParameter("Country", SearchCritria.Country));
            }
            if (SearchCritria.Notes != null && !string.IsNullOrEmpty(SearchCritria.Notes))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Notes =@Notes";
                Parms.Add(new SqlParameter("Notes", SearchCritria.Notes));
            }
            if (SearchCritria.Attn != null && !string.IsNullOrEmpty(SearchCritria.Attn))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Attn =@Attn";
                Parms.Add(new SqlParameter("Attn", SearchCritria.Attn));
            }
            // Gender is filtered whenever it is not Unspsified.
            if (SearchCritria.Gender != ContactInfoGenderType.Unspsified)
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Gender =@Gender";
                Parms.Add(new SqlParameter("Gender", SearchCritria.Gender));
            }
            if (SearchCritria.LastName != null && !string.IsNullOrEmpty(SearchCritria.LastName))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " LastName =@LastName";
                Parms.Add(new SqlParameter("LastName", SearchCritria.LastName));
            }
            if (SearchCritria.FirstName != null && !string.IsNullOrEmpty(SearchCritria.FirstName))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " FirstName =@FirstName";
                Parms.Add(new SqlParameter("FirstName", SearchCritria.FirstName));
            }
            if (SearchCritria.MiddleName != null && !string.IsNullOrEmpty(SearchCritria.MiddleName))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " MiddleName =@MiddleName";
                Parms.Add(new SqlParameter("MiddleName", SearchCritria.MiddleName));
            }
            if (SearchCritria.Nationality != null && !string.IsNullOrEmpty(SearchCritria.Nationality))
            {
                if (!string.IsNullOrEmpty(sql))
                    sql = sql + " and ";
                sql = sql + " Nationality =@Nationality";
                Parms.Add(new SqlParameter("Nationality", SearchCritria.Nationality));
            }

            // The type condition is always appended, so the where clause is never empty; with only
            // City 'Austin' set, ConditionSQL is ' City =@City and  type=' followed by the numeric
            // ContactType.
            AppendCondition(" type=" + (int)ContactType, ref sql);
            ConditionSQL = sql;
            baseSQL = baseSQL + sql;
            return baseSQL;
        }

        private static void AppendCondition(string str, ref string Result)
        {
            // Joins str onto Result with ' and ' unless Result is null or empty.
            if (!string.IsNullOrEmpty(Result))
                Result = Result + " and ";
            Result = Result + str;
        }

        #endregion


        public override string ToString()
        {
            // Joins FullName, FullAddress, Phone, Email and Notes, each followed by a space when
            // not null.
            string st = "";
            st = st + (FullName == null ? "" : FullName + " ");
            st = st + (FullAddress == null ? "" : FullAddress + " ");
            st = st + (Phone == null ? "" : Phone + " ");
            st = st + (Email == null ? "" : Email + " ");
            st = st + (Notes == null ? "" : Notes + " ");
            // Only '\r\n' pairs become spaces, so the '\n' line breaks from FullAddress remain.
            st = st.Replace("\r\n", " ");
            return st;
        }
    }
}
