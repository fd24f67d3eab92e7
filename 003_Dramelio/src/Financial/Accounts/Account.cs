/*
 * Maps one row of the Accounts table onto this object through its DBField attributes, and reads
 * rows through LoadRow and Fill. Childrens looks up the accounts whose ParentID is this AccountID
 * on first read and caches them. Either Fill overload clears that cache, so an account that is
 * filled again reads its children again. Save fills in a creation date and a non-null name before
 * the base class writes the row. Balance asks Accountant for the posted balance of a stored
 * account, while an unsaved one reports its OpenBalance.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Xml.Serialization;
using Dramelio.Companies;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Interfaces;

namespace Dramelio.Financial.Accounts
{
    /// <summary>
    /// A row of the chart of accounts. Clients, vendors, employees, payment options and the
    /// other account owners share their ID with the Account they own.
    /// </summary>
    [Serializable]
    [XmlRoot("Accounts")]
    [DBTable("Accounts", new string[] { "AccountID" }, "AccountID", "FillPricekey", true)]
    public class Account : CompanyBusinessObject, IFinancialAccount, IAccountObject
    {
        // Cache behind Childrens; null means the children have not been read since the last Fill.
        IList<IAccountObject> _childrens;

        public Account()
        {
            // Name and number start as empty strings, so DisplayName and AccountFullDesc have a
            // defined value on a new account.
            MyType = CompanyObjectType.Account;
            AccountName = "";
            AccountNumber = "";
            Active = true;
        }

        public Account(int AccountID) : this()
        {
            // An ID of zero or less makes no query and leaves a new, unsaved account with
            // AccountID 0.
            if (AccountID > 0) Load(AccountID);
        }

        // The setter is protected, so outside code gets this value only from the row that Fill
        // reads.
        [DBField("AccountID", SqlDbType.Int, false, false)]
        public virtual int AccountID { get; protected set; }

        [DBField("ParentID", SqlDbType.Int, true, false)]
        public virtual int ParentID { get; set; }

        [DBField("AccountName", SqlDbType.VarChar, false, false)]
        public virtual string AccountName { get; set; }

        [DBField("AccountNumber", SqlDbType.VarChar, true, false)]
        public virtual string AccountNumber { get; set; }

        [DBField("DocumentType", SqlDbType.Int, false, false)]
        public virtual DocumentType DocumentType { get; set; }

        [DBField("ChartAccountType", SqlDbType.Int, false, false)]
        public virtual ChartAccountType ChartAccountType { get; set; }

        [DBField("OpenBalance", SqlDbType.Decimal, false, false)]
        public virtual decimal OpenBalance { get; set; }

        [DBField("CreditLimit", SqlDbType.Decimal, false, false)]
        public virtual decimal CreditLimit { get; set; }

        [DBField("Active", SqlDbType.Bit, false, false)]
        public virtual bool Active { get; set; }

        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public virtual DateTime CreateDate { get; set; }

        [DBField("SyncStatus", SqlDbType.Int, false, false)]
        public virtual SyncStatus SyncStatus { get; set; }

        /// <summary>
        /// The owners show the account under its name; Name and AccountName are one value.
        /// </summary>
        public virtual string Name { get { return AccountName; } set { AccountName = value; } }

        // For example, number "4000" and name "Sales" give "4000 Sales".
        public virtual string DisplayName { get { return AccountNumber + " " + AccountName; } }

        // Like DisplayName, but the name part comes from Accountant for this AccountID and is
        // joined with " - ", as in "4000 - " followed by that name.
        public virtual string AccountFullDesc { get { return AccountNumber + " - " + Accountant.GetAccountFullName(AccountID); } }

        /// <summary>
        /// Read from the database on every call, so postings made since are seen.
        /// </summary>
        public virtual decimal Balance { get { return AccountID == 0 ? OpenBalance : Accountant.GetAccountBalance(AccountID); } }

        /// <summary>
        /// The account itself; owners answer their own Account.
        /// </summary>
        Account IBaseAccount.Account { get { return this; } }

        /// <summary>
        /// The direct children, loaded on first read.
        /// </summary>
        public virtual IList<IAccountObject> Childrens
        {
            get
            {
                if (_childrens == null)
                {
                    _childrens = new List<IAccountObject>();
                    // An unsaved account gets an empty list and no query. The list stays cached
                    // even when empty, so children added later are not seen until the next Fill.
                    if (AccountID > 0)
                        using (IDataReader reader = DbTools.ExecuteReader("Select * from Accounts Where ParentID=@ParentID", new IDataParameter[] { new SqlParameter("ParentID", AccountID) }, DataCon.ConnectionString))
                        {
                            while (reader.Read())
                            {
                                Account child = new Account();
                                // Each child is filled from the same reader, so its own Childrens
                                // is read lazily when first asked for.
                                child.Fill(reader);
                                _childrens.Add(child);
                            }
                        }
                }
                return _childrens;
            }
        }

        public virtual bool Load(int AccountID)
        {
            return LoadRow(Fill, null, "Select * from Accounts Where AccountID=@AccountID", new SqlParameter("AccountID", AccountID));
        }

        public virtual new void Fill(IDataReader reader)
        {
            base.Fill(reader);
            // Clears the cached children so that they are looked up again for the row just read.
            _childrens = null;
        }

        public virtual new void Fill(DataRow row)
        {
            base.Fill(row);
            _childrens = null;
        }

        public virtual int Save()
        {
            return Save(null);
        }

        public override int Save(DataCon dcon)
        {
            // DateTime.MinValue means the date was never set, so only the first save stamps it and
            // later saves keep it.
            if (CreateDate == DateTime.MinValue) CreateDate = DateTime.Now;
            // A null name is stored as an empty string.
            if (AccountName == null) AccountName = "";
            return base.Save(dcon);
        }

        public virtual void Delete()
        {
            // Runs the base Delete with a null connection and an empty string.
            Delete(null, "");
        }
    }
}
