using System;
using System.Data;
using System.Data.SqlClient;
using System.Web;
using System.Windows.Forms;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Search;
using Dramelio.Data.Tools;


namespace Dramelio.Common
{
    [Serializable]
    [DBTable("addressBook", new string[] {"ID"}, "ID")]
    public partial class AddressBook : TORVARABase
    {
        #region Declare local variable

        // Backing fields for the mapped columns. The properties below store whatever they are
        // given, with no trimming or checks, so null and empty strings reach the database and the
        // address builders unchanged.
        private int _pID;
        private string _pNationality;
        private string _pAddr1;
        private string _pAddr2;
        private string _pAddr3;
        private string _pAddr4;
        private string _pAddr5;
        private string _pCity;
        private ContactInfoGenderType _pGender;
        // Being a value type, a birth date that was never set holds DateTime.MinValue, not null.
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
        // ItemID, _pItemType and _ptype together form the key that Load, Save and CheckExist use
        // to find the record of a linked item.
        private int _pItemID;
        private ContactInfoType _pItemType;
        private AddressType _ptype;

        #endregion

        #region Public Property

        // ID is the table key named in the DBTable attribute. MergeWith always copies it from the
        // other record.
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

        // Stored as an int column. GetSearchSQL treats ContactInfoGenderType.Unspsified as no
        // filter, so only other values narrow a search.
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

        // Load returns false without querying when this is 0, so a zero ItemID never reaches a
        // stored record through Load.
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

        // Cast to int wherever it appears in the filters that Load and CheckExist build.
        [DBField("type", SqlDbType.VarChar, false)]
        public virtual AddressType Type
        {
            set { _ptype = value; }
            get { return _ptype; }
        }

        #endregion

        // The reader must already be on a row. Load shows the pattern: Fill runs only after Read
        // returns true.
        public virtual void FillReader(IDataReader Dr)
        {
            this.Fill(Dr);
        }
    }
}
