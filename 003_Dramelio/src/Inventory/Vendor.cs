/*
 * Holds one vendor row: it is loaded from the Vendors table, saved through the base class together
 * with an account and a contact entry, and used to pay the vendor's bills. Amounts are worked out
 * on demand. Balance comes from the account balance, and UnPaidAmount, ExtraAmount and the last
 * bill and payment details are queried once and then cached, with -1 or DateTime.MinValue meaning
 * "not loaded yet". MakePayment saves a bill payment check and spreads its amount over the
 * outstanding bills returned by GetBills. EditPayment does the same for a check that already
 * exists. Each write method sets DBContext to the connection it uses, and it commits, rolls back
 * or disposes that connection only if it opened the connection itself.
 */
using System;
using System.Data;
using System.Linq;
using System.Text;
using System.Xml.Serialization;
using System.Windows.Forms;
using System.Windows;
using Dramelio;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Tools;
using Dramelio.Data.Attributes;

using Dramelio.Exceptions;
using Dramelio.Data.Extensions;
using Dramelio.Interfaces;
using Dramelio.Financial;
using Dramelio.Security;
using Dramelio.Financial.Checks;
using Dramelio.Financial.Accounts;
using Dramelio.Inventory;
using Dramelio.Sync;

namespace Dramelio.Inventory
{
    /// <summary>
    /// Represents a vendor, its account and its bill payments.
    /// </summary>
    [Serializable]
    [XmlRoot("Vendors")]
    [DBTable("Vendors", new string[] { "VendorID" },"","FillPricekey")]
    public class Vendor :  SyncListBASE ,IBaseAccount,IGaBase
    {


        #region Constructors
     
        // Passed to CreateObjectAccount when Save creates the vendor's account.
        private const string Suffix = "VND";
        /// <summary>
        /// Initalize a new instance of the object
        /// </summary>
        public Vendor()
            : this(0)
        {
        }

        ///<summary>
        /// Initialize a new instance of the object from the database by the primary key 
        ///</summary>

        public Vendor(int VendorID)
        {

            // These four are the "not loaded" markers. LastPaymentAmount, UnPaidAmount and
            // ExtraAmount run their query only while the field still holds -1. Balance overwrites
            // _Balance on every read, so its -1 is never used.
            _Balance = -1;
            _ExtraAmount = -1;
            _LastPaymentAmount = -1;
            _UnPaidAmount = -1;
            Name = "";
         
            // A VendorID of 0 (from the parameterless constructor) or a negative one leaves a new,
            // unsaved vendor. Any positive VendorID reads that row through Load.
            if (VendorID > 0)
            {
                Load(VendorID);
            }
            // The handler is attached after Load, so it is not registered during loading; it runs
            // when the base class raises ValidateObject.
            this.ValidateObject += new Dramelio.Data.GaBase.ValidateEventHandler(Vendor_ValidateObject);
        }

        // Fills the audit fields only while they are unset, so a loaded vendor keeps its stored
        // values. A new vendor gets the current time and the current user's ID.
        void Vendor_ValidateObject()
        {
            if (this.CreateDate == DateTime.MinValue)
            {
                this.CreateDate = DateTime.Now;
            }

            if (this.CreateBy == 0)
            {
                this.CreateBy = Dramelio.Common.Services.CurrentUser.ID;
            }
        }

        #endregion
        /// <summary>
        /// Get and set the contact information using the common ConacInfo
        /// </summary>
        /// <value>The info.</value>
        /// <returns>the contact information</returns>
        /// <remarks>the type of the contact is vendor</remarks>
        public virtual AddressBook Info
        {
            // Built on first read with the VendorID of that moment and the CurrentConnection. Save
            // does not rely on that key: it passes the current VendorID to Info.Save.
            get { return _Info ?? (_Info = new AddressBook(VendorID, ContactInfoType.Vendor, AddressType.General, this.CurrentConnection)); }
            protected set { _Info = value; }
        }


        private AddressBook _Info;
    
        /// <summary>
        /// Gets the last bill date.
        /// </summary>
        /// <value>The last bill date.</value>
        public virtual DateTime LastBillDate
        {
            get
            {
                // The query runs only while the date is still DateTime.MinValue. A vendor with no
                // bills never gets a date, so every read runs GetQuickInfo again.
                if (_LastBillDate == DateTime.MinValue)
                {
                     GetQuickInfo();
                }
                return _LastBillDate;
            }
            protected set { _LastBillDate = value; }
        }
        /// <summary>
        /// Gets the last payment date.
        /// </summary>
        /// <value>The last payment date.</value>
        public virtual DateTime LastPaymentDate
        {
            get
            {
                // Same rule as LastBillDate. The date stays DateTime.MinValue, and the query
                // repeats, until a bill payment transaction exists.
                if (_LastPaymentDate == DateTime.MinValue)
                {
                    GetQuickInfo();
                }
                return _LastPaymentDate;
            }
            protected set { _LastPaymentDate = value; }
        }

        /// <summary>
        /// Gets the last payment amount.
        /// </summary>
        /// <value>The last payment amount.</value>
        public virtual decimal LastPaymentAmount
        {
            get
            {
                // GetQuickInfo changes the field only when it finds a payment row. For a vendor
                // with no payments, each read queries again and returns -1.
                if (_LastPaymentAmount == -1)
                {
                    GetQuickInfo();
                }
                return _LastPaymentAmount;
            }
        }

        // Cached values behind the computed properties. The decimals use -1 and the dates
        // DateTime.MinValue as "not loaded"; nothing in the code shown resets them after a
        // payment.
        private decimal _Balance;
        private decimal _ExtraAmount;
        private DateTime _LastBillDate;
        private decimal _LastPaymentAmount;
        private DateTime _LastPaymentDate;
        private decimal _UnPaidAmount;

        #region IBaseAccount Members

        /// <summary>
        /// Gets the account ID.
        /// </summary>
        /// <value>The account ID.</value>
        public virtual int AccountID
        {
            // The account shares its ID with the vendor, because Save sets VendorID to the
            // AccountID of the account it creates.
            get { return VendorID; }
        }

        protected internal virtual string AccountName
        {
            get
            {
                // AccountName is only another name for Name; setting it renames the vendor.
                return Name;
            }
            set
            {
              Name = value;
            }
        }

        #endregion
        #region Properties

        private int _VendorID;
        // Column mappings used by the base class. Fill reads the same columns by position instead
        // of by name, in this order: VendorID, Name, OpenBalance, CreateDate, CreatedBy, Status,
        // Type.
        [DBField("VendorID", SqlDbType.Int, false, false)]
        public  virtual int VendorID { get { return _VendorID; } protected set { _VendorID = value; } }
      
        private string _Name;
        [DBField("Name", SqlDbType.NVarChar, false, false)]
        public  virtual string Name { get { return _Name; } set { _Name = value; } }
      
        private ObjectStatus _Status;
        [DBField("Status", SqlDbType.Int, false, false)]
        public  virtual ObjectStatus Status { get { return _Status; } set { _Status = value; } }
     
        private decimal _OpenBalance;
        [DBField("OpenBalance", SqlDbType.Decimal, false, false)]
        public  virtual decimal OpenBalance { get { return _OpenBalance; } set { _OpenBalance = value; } }
      
        private DateTime _CreateDate;
        [DBField("CreateDate", SqlDbType.DateTime, false, false)]
        public  virtual DateTime CreateDate { get { return _CreateDate; } protected set { _CreateDate = value; } }
       
        private int _CreateBy;
        // The property is CreateBy, but the column it maps to is CreatedBy.
        [DBField("CreatedBy", SqlDbType.Int, false, false)]
        public  virtual int CreateBy { get { return _CreateBy; } protected set { _CreateBy = value; } }
      
        private VendorType _Type;
        // Stored as TinyInt, so Fill reads it with GetValue and ToInt rather than GetInt32.
        [DBField("Type", SqlDbType.TinyInt, false, false)]
        public  virtual VendorType Type { get { return _Type; } set { _Type = value; } }


        #endregion

        #region Public Members



        ///<summary>
        /// Gets the balance of this vendor from its account balance plus the extra amount paid
        ///</summary>
        public virtual decimal Balance
        {
            get
            {
                // Computed on every read, with no caching: the account balance plus ExtraAmount,
                // then negated. Example: an account balance of -500 and an ExtraAmount of 50 give
                // -450, so Balance is 450.
                _Balance = Accountant.GetAccountBalance(VendorID);
                _Balance = _Balance + ExtraAmount;
                _Balance = _Balance * -1;

                return _Balance;
            }
        }
        ///<summary>
        /// Gets the unpaid amount of this vendor by getting all its bills amounts minus all paymetns made
        ///</summary>
        public virtual decimal UnPaidAmount
        {
            get
            {
                if (_UnPaidAmount == -1)
                {
                    // Set to 0 before the query, so a NULL result leaves 0 and the value counts as
                    // loaded.
                    _UnPaidAmount = 0;
                    string sql = null;

                    // The vendor's summed net bill total (from GetTotalSQL) minus the sum of
                    // AppliedAmount over payments on its bills. ISNULL turns "no payments" into 0.
                    // Example: bills totalling 300 with 120 applied give 180. GetTotalSQL throws
                    // when VendorID is 0, so this needs a saved vendor.
                    sql = "Select " + GetTotalSQL(VendorID) +" -ISNULL(Sum(AppliedAmount),0 ) from VendorBillsPayments ";
                    sql = sql + "   VP   INNER JOIN dbo.VendorBills VB ON VB.BillID = VP.BillID And    VendorID=" + VendorID;
                    // Reuses the connection that Save, MakePayment or EditPayment placed in
                    // DBContext. With none set, it opens a temporary connection and disposes of it
                    // after the query.
                    DataCon dcon = this.DBContext;
                    bool IsLocal = false;
                    if (dcon == null)
                    {
                        dcon = new DataCon(DataCon.ConnectionString);
                        IsLocal = true;

                    }
                    dcon.CommandText = sql;
                    object result = dcon.ExecuteScalar();
                    if (!AConv.IsDBNull(result))
                    {
                        _UnPaidAmount = result.ToDecimal();
                    }
                    if (IsLocal) dcon.Dispose();
                }
                return _UnPaidAmount;
            }
        }

        /// <summary>
        /// Gets the extra amount that has been paid from this vendor. 
        /// this occurs when the qmount paid is more than the purshases we have made
        /// This may also occure by the manual adjusting transactions.
        /// </summary>
        /// <value>The extra amount.</value>
        public virtual decimal ExtraAmount
        {
            get
            {
                if (_ExtraAmount == -1)
                {
                    // Reset to 0 for the same reason as in UnPaidAmount: a NULL sum still marks
                    // the value as loaded.
                    _ExtraAmount = 0;
                    string sql = null;
                    sql = "Select Sum(ExtraAmount)  from VendorBills ";
                    // The left outer join keeps bills that have no payment rows, and the sum
                    // covers every bill with this VendorID.
                    sql = sql + " Left Outer Join VendorBillsPayments On VendorBills.BillID = VendorBillsPayments.BillID  Where VendorID=" + VendorID;
                    DataCon dcon = this.DBContext;
                    bool IsLocal = false;
                    if (dcon == null)
                    {
                        dcon = new DataCon(DataCon.ConnectionString);
                        IsLocal = true;

                    }
                    dcon.CommandText = sql;
                    object result = dcon.ExecuteScalar();
                    if (!AConv.IsDBNull(result))
                    {
                        _ExtraAmount = result.ToDecimal();
                    }
                    if (IsLocal) dcon.Dispose();
                }

                return _ExtraAmount;
            }
        }


        private Account _account;
        public virtual Account Account
        {
            // Created on first read from the VendorID of that moment and kept afterwards, so
            // reading it before the first save keys it by 0.
            get { return _account ?? (_account = new Account(VendorID)); }
        }
       

        /// <summary>
        /// Saves the changes made to this vendor to the repository
        /// </summary>
        /// <param name="dcon">the database connection it is used when the caller required all the changes in one transaction</param>
        /// <remarks>
        /// This will save changes in this object only
        /// </remarks>
        public virtual int Save(DataCon dcon)
        {
            // dirty comes from the base class. An unchanged vendor returns 0 without touching the
            // database; a completed save returns 1.
            if (!dirty)
            {
                return 0;
            }
            bool callerOwnsConnection = false;
            if (dcon == null)
            {
                dcon = new DataCon(DataCon.ConnectionString);
            }
            else
            {
                callerOwnsConnection = true;
               
            }

            try
            {
                this.DBContext = dcon;

                // An account is created only for a vendor that is new and has a name. A new vendor
                // with an empty Name reaches base.Save with VendorID still 0.
                if (this.VendorID == 0 && !string.IsNullOrEmpty(this.Name))
                {

                   // The open balance is owed to the vendor: its account opens on the credit side
                   // (Balance shows the account's balance negated).
                   Account acc= AccountCollection.CreateObjectAccount(this.VendorID, Suffix, this.Name,
                        this.VendorID+"-VND", DocumentType.Vendor, ChartAccountType.Recievable, -this.OpenBalance,0, dcon);
                   // Until this line VendorID was 0, so the call above received 0 as the object ID
                   // and "0-VND" as its code. From here on, VendorID equals the account's ID.
                   this.VendorID = acc.AccountID;
                   // Linked in CompaniesObjects too, where the address book looks for suppliers.
                   Dramelio.Companies.CompanyLink.CreateLink(Dramelio.Companies.CompanyObjectType.Account, acc.AccountID, dcon);
                }
                // This must run after the account is created, so the Vendors row is written with
                // the new VendorID on the same connection.
                base.Save(dcon);
                // Contact details are saved under the VendorID set above, on this connection; the
                // address book lists the vendor by its name.
                Info.FullName = this.Name;
                Info.Save(this.VendorID, ContactInfoType.Vendor, AddressType.General, dcon);

            

               
                    // With the caller's connection nothing is committed here; the caller decides
                    // the outcome of the whole transaction.
                    if (!callerOwnsConnection) dcon.Commit();

                   


            }
            catch (Exception)
            {
                // callerOwnsConnection is true for a caller's connection, so only a connection
                // created here is rolled back, closed and disposed.
                if (!callerOwnsConnection)
                {
                    dcon.RollBack();
                }
                // After any rollback, the exception is rethrown unchanged, so the caller still
                // sees the failure.
                throw;

            }
            finally
            {
                if (!callerOwnsConnection)
                {
                    dcon.Close();
                    dcon.Dispose();
                    // Later reads (balance, unpaid amount) open their own connection.
                    this.DBContext = null;
                }

            }

            // Also returned for a new vendor with an empty name, which skipped account creation.
            return 1;
        }

        private void GetQuickInfo()
        {
            // Only the first value is kept, and the descending order makes it the newest bill
            // date. With no bills the result is null or DBNull, and _LastBillDate is left
            // unchanged.
            object lastBillDate = DbTools.ExecuteScaller
                ("Select BillDate From VendorBills Where VendorID=" + VendorID + " Order By BillDate Desc");

            if (!AConv.IsDBNull(lastBillDate))
            {
                _LastBillDate=lastBillDate.ToDateTime();
            }
            IDataReader reader = null;
            // A payment (MakePayment's check) is posted as a debit to the vendor's account.
            reader = DbTools.ExecuteReader
                ("Select Debit ,TxnDate From Txns where Debit > 0 and DocumentType=" +
                (int)GADocumentType.BillPaymentCheck + " and  AccountID="
                 + VendorID + " Order By TxnDate Desc, TxnID Desc");
            try
            {
                // Only the first row is read, so with the descending order (the later entry first
                // within a day) the values kept come from the newest payment.
                if (reader.Read())
                {
                    if (!reader.IsDBNull(0))
                    {
                        // The payment amount is the Debit column of the newest matching
                        // transaction.
                        _LastPaymentAmount = reader.GetDecimal(0);
                    }

                    if (!reader.IsDBNull(1))
                    {
                        _LastPaymentDate = reader.GetDateTime(1);
                    }
                }
            }
            finally
            {
                if (reader != null)
                {

                    reader.Dispose();
                }
            }
        }

        
        #endregion

        #region static methods
      
        #endregion

        /// <summary>
        /// Makes the payment for spacific bill, only used to make payment for specific bill. 
        /// for example: if we have 3 bills which has $100 each, and we want to make paymetn of $125, 
        /// this sub will be used only to applied the first bill, the balance for this bill
        /// will remain at $25
        /// </summary>
        /// <param name="BillID">The bill ID.</param>
        /// <param name="Amount">The amount.</param>
        public virtual Check MakePayment(int FromAccountID, int BillID, decimal Amount,string Memo,string CheckNum)
        {

          // Passes today's date and no connection, so the overload opens, commits and disposes its
          // own connection.
          Check chk = MakePayment(FromAccountID, BillID, Amount, Memo, DateTime.Today, CheckNum, null);
          return chk;

        }

        // With a positive CheckID, only that check is deleted. Otherwise every check recorded
        // against BillID is deleted. Each Check loads and deletes itself separately, with no
        // connection shared between them.
        public virtual void DeletePayment(int CheckID, int BillID)
        {
            if (CheckID > 0)
            {
                Check c = new Check(CheckID);
                c.Delete();
            }
            else
            {
                Bill b = new Bill(BillID);
                for (int i = 0; i <= b.Payments.Count - 1; i++)
                {
                   Check c = new Check(b.Payments[i].CheckID);
                   c.Delete();
                
                }
              
            }
           
        }

        public virtual Check EditPayment(int CheckID,int FromAccountID, int BillID, decimal Amount, string Memo, DateTime PMTDate, string CheckNum)
        {
            // Always uses its own connection: it commits at the end, rolls back on any exception,
            // and closes and disposes in finally.
            DataCon dcon = new DataCon(DataCon.ConnectionString);
            try
            {
                // Lets UnPaidAmount, if it is not cached yet, run on this same connection.
                this.DBContext = dcon;
                Check chk = new Check(CheckID);
                chk.FromAccount = FromAccountID;
                chk.PrintDate = PMTDate;
                // Every expense line of the check is set to the full new amount, not a share of
                // it.
                for (int i = 0; i <= chk.Expenses.Count - 1; i++)
                {
                    chk.Expenses[i].Amount = Amount;
                }
                chk.Value = Amount;
                chk.Memo = Memo;
                // Read before the check is saved. If UnPaidAmount was already cached on this
                // object, the cached figure is used.
                decimal unpaidAmount = this.UnPaidAmount;
                Bills outBills = this.GetBills(true);
                Bills MadePayments = new Bills();
                decimal memPaymentAmount = Amount;
                decimal amt = 0;
                // The check is saved before the bill payment rows are changed. A failure later
                // rolls both back together.
                chk.Save(dcon);
                decimal extraamount = 0;

                // The amount covers everything unpaid. Each bill gets its whole unpaid amount, and
                // whatever is left over goes as extra onto the last bill. Example: bills of 100
                // and 50 with Amount 200 give 100, then 50 with 50 extra.
                if (Amount >= unpaidAmount)
                {

                    foreach (Bill b in outBills)
                    {
                        // IndexOf finds the last bill in the list. extraamount is still 0 for
                        // every earlier bill.
                        if (outBills.IndexOf(b) == outBills.Count - 1)
                        {
                            amt = b.UnPaidAmount;
                            extraamount = memPaymentAmount - amt;
                        }
                        else
                        {
                            memPaymentAmount = memPaymentAmount - b.UnPaidAmount;
                            amt = b.UnPaidAmount;
                        }
                        // Each of these bills must already have a payment row for this check; that
                        // row is changed in place before the bill is saved.
                        var pmtsItem = b.Payments.GetPaymentByCheckID(CheckID);
                        pmtsItem.ExtraAmount = extraamount;
                        pmtsItem.AppliedAmount = amt;
                        MadePayments.Add( (Bill)b.Clone());
                        b.Save(dcon);
                       
                    }


                }
                else if (Amount < unpaidAmount)
                {

                    // A partial payment: bills are filled in list order until the money runs out.
                    // Example: three bills of 100 and Amount 125 give 100, then 25, and the third
                    // bill is never reached.
                    foreach (Bill b in outBills)
                    {

                        if (memPaymentAmount > 0)
                        {
                            var pmtItem = b.Payments.GetPaymentByCheckID(CheckID);
                            if (memPaymentAmount >= b.UnPaidAmount)
                            {
                                pmtItem.AppliedAmount = b.UnPaidAmount;
                            }
                            else
                            {
                                pmtItem.AppliedAmount = memPaymentAmount;
                            }
                            pmtItem.ExtraAmount = 0;
                            // The bill's full unpaid amount is subtracted even when only part was
                            // applied. The remainder then drops to zero or below, and the next
                            // bill ends the loop.
                            memPaymentAmount = memPaymentAmount - b.UnPaidAmount;
                            MadePayments.Add( (Bill)b.Clone());
                        }
                        else
                        {
                            break;
                        }
                        // Bills after the break are not saved, so only bills that received an
                        // amount are written.
                        b.Save(dcon);

                    }

                }

                // No bill received any part of the check. This happens when there are no
                // outstanding bills, or when Amount is not positive. The check's value is then
                // added to the ExtraAmount of one of the vendor's existing payment rows.
                if (MadePayments.Count == 0)
                {
                    // This query has no ORDER BY, so ExecuteScalar returns the ID from whichever
                    // matching row comes first.
                    dcon.CommandText = "Select BillPaymentID from VendorBillsPayments VP inner join vendorBills VB On VB.BillID = VP.BillID AND VendorID=@VendorID where ExtraAmount > 0 ";
                    dcon.Parameters.Clear();
                    dcon.Parameters.AddWithValue("@VendorID", this.VendorID);
                    object obbill = dcon.ExecuteScalar();
                    int BillPayID = 0;
                    decimal initemAmt = 0;

                    if (!AConv.IsDBNull(obbill))
                    {
                        BillPayID = (Int32)obbill;
                    }
                    if (BillPayID == 0)
                    {
                        // The fallback takes the newest matching row by CreateDate. The parameter
                        // set above is still on the command.
                        dcon.CommandText = "Select Top 1 BillPaymentID from VendorBillsPayments Inner Join VendorBills On VendorBills.BillID  = VendorBillsPayments.BillID where ExtraAmount > 0 AND VendorBills.VendorID=@VendorID Order By CreateDate Desc ";
                          obbill = dcon.ExecuteScalar();

                        if (!AConv.IsDBNull(obbill))
                        {
                            BillPayID = (Int32)obbill;
                        }
                        if (BillPayID > 0)
                        {
                            // initemAmt is read only in this branch. When the first query already
                            // found a row, initemAmt stays 0 and the update writes chk.Value
                            // alone.
                            dcon.CommandText = "Select ExtraAmount from VendorBillsPayments where BillPaymentID=" + BillPayID + " Order By CreateDate Desc ";
                            obbill = dcon.ExecuteScalar();
                            if (!AConv.IsDBNull(obbill))
                            {
                                initemAmt = obbill.ToDecimal();
                            }
                        }

                       
                    }
                    // The exception is caught below, which rolls back the check saved above.
                    if (BillPayID == 0)
                    {
                        throw new Exception("Theere is no bills to apply this payment for ");
                    }

                    // Example: a row with 30 extra and a check of 50 end with ExtraAmount 80.
                    dcon.CommandText = "Update VendorBillsPayments Set ExtraAmount=" + (chk.Value + initemAmt) + " where BillPaymentID=" + BillPayID;
                    dcon.ExecuteNonQuery();


                }
               

                dcon.Commit();

                return chk;
            }
            catch (Exception)
            {

                dcon.RollBack();
                throw;
            }
            finally
            {

                dcon.Close();
                dcon.Dispose();
                this.DBContext = null;
            }
        }

        public virtual Check MakePayment(int FromAccountID, int BillID, decimal Amount, string Memo, DateTime PMTDate, string CheckNum, DataCon dcn)
        {
            // callerOwnsConnection is true when the caller supplied the connection; commit,
            // rollback, close and dispose run only for a connection created here, leaving a
            // supplied one to the caller's transaction.
            bool callerOwnsConnection=true;
            if (dcn == null)
            {
                dcn = new DataCon(DataCon.ConnectionString);
                callerOwnsConnection = false;
            }
            try
            {
                this.DBContext = dcn;
                // A new bill payment check goes from FromAccountID to the vendor's account
                // (VendorID is also the AccountID). It has one expense line on the vendor expense
                // account for the full amount.
                Check chk = new Check();
                chk.Type = CheckType.BillPaymentCheck;
                chk.FromAccount = FromAccountID;
                chk.ToAccount = this.VendorID;
                chk.PrintDate = PMTDate;
                chk.CheckNum = CheckNum;
                chk.Expenses.Add( Accountant.accVendorExpense.AccountID, Amount, 0, Memo);
                chk.Value = Amount;
                chk.Memo = Memo; 
                
                // Taken before the check and its payment rows are saved, then cached. Later reads
                // on this object do not include this payment.
                decimal unpaidAmount = this.UnPaidAmount;
                Bills outBills = this.GetBills(true);
                Bills MadePayments = new Bills();
                decimal memPaymentAmount = Amount;
                decimal amt=0;
                // Saved first so that chk.CheckID exists before the payment rows below refer to
                // it.
                chk.Save(dcn);
                decimal extraamount = 0;

                // Example: bills of 100 and 50 (150 unpaid) with Amount 200. The first bill gets
                // 100, leaving 100. The last bill gets 50 applied plus 100 - 50 = 50 extra.
                if (Amount >= unpaidAmount)
                {
                   
                    foreach (Bill b in outBills)
                    {
                        if (outBills.IndexOf(b) == outBills.Count - 1)
                        {
                            amt = b.UnPaidAmount;
                             extraamount = memPaymentAmount-amt;
                        }
                        else
                        {
                          memPaymentAmount = memPaymentAmount - b.UnPaidAmount;
                          amt= b.UnPaidAmount;
                        }
                       
                        // Adds a payment row to the bill: the applied amount, the extra amount (0
                        // except on the last bill) and the check's ID.
                        b.Payments.Add( amt, extraamount , chk.CheckID);
                        MadePayments.Add((Bill)b.Clone());
                        b.Save(dcn);
                       
                    }


                }
                else if (Amount < unpaidAmount)
                {

                    foreach (Bill b in outBills)
                    {

                        if (memPaymentAmount > 0)
                        {

                            if (memPaymentAmount >= b.UnPaidAmount)
                            {
                                // When the remaining money covers this bill, it gets the bill's
                                // whole unpaid amount; otherwise it gets what is left.
                                b.Payments.Add(b.UnPaidAmount, 0, chk.CheckID);
                            }
                            else
                            {
                                b.Payments.Add(memPaymentAmount, 0, chk.CheckID);
                            }
                            // Subtracts the full unpaid amount even after a partial payment. The
                            // remainder goes to zero or below, and the next bill breaks the loop.
                            memPaymentAmount = memPaymentAmount - b.UnPaidAmount;
                            MadePayments.Add((Bill)b.Clone());
                        }
                        else
                        {
                            break;
                        }
                        // Reached only for bills that received an amount; bills after the break
                        // are not saved.
                        b.Save(dcn);

                    }

                }
                // Same fallback as in EditPayment. Here no exception is thrown: when no payment
                // row with extra exists, the check stays saved with no bill row pointing to it.
                if (MadePayments.Count == 0)
                {

                    // Unordered, so the first matching row returned by the database is used.
                    dcn.CommandText = "Select BillPaymentID from VendorBillsPayments VP inner join vendorBills VB On VB.BillID = VP.BillID AND VendorID=" + this.VendorID +"  where ExtraAmount > 0 ";
                    object obbill = dcn.ExecuteScalar();
                    int BillPayID = 0;
                    decimal initemAmt = 0;

                    if (!AConv.IsDBNull(obbill))
                    {
                        BillPayID = obbill.ToInt();
                    }
                    if (BillPayID == 0)
                    {
                        dcn.CommandText = "Select Top 1 BillPaymentID from VendorBillsPayments Inner Join VendorBills On VendorBills.BillID  = VendorBillsPayments.BillID where ExtraAmount > 0 AND VendorBills.VendorID=@VendorID Order By CreateDate Desc ";
                        dcn.Parameters.Clear();
                        dcn.Parameters.AddWithValue("@VendorID", this.VendorID);
                        obbill = dcn.ExecuteScalar();

                        if (!AConv.IsDBNull(obbill))
                        {
                            BillPayID = obbill.ToInt();
                        }
                    }
                    // Unlike EditPayment, the current ExtraAmount is read for a row found by
                    // either query. The update then adds the check's value to it.
                    if (BillPayID > 0)
                    {
                        dcn.CommandText = "Select ExtraAmount from VendorBillsPayments where BillPaymentID=" + BillPayID + " Order By CreateDate Desc ";
                        obbill = dcn.ExecuteScalar();
                        if (!AConv.IsDBNull(obbill))
                        {
                            initemAmt = obbill.ToDecimal();
                        }
                    }
                    if (BillPayID != 0)
                    {
                        dcn.CommandText = "Update VendorBillsPayments Set ExtraAmount=" + (chk.Value + initemAmt) + " where BillPaymentID=" + BillPayID;
                        dcn.ExecuteNonQuery();
                    }


                }
               
                // A connection supplied by the caller is never committed here, so the payment
                // joins the caller's transaction.
                if (callerOwnsConnection == false)
                {
                    dcn.Commit();

                }

                return chk;
            }
            catch (Exception)
            {
                if (callerOwnsConnection== false)
                {
                    dcn.RollBack();
                }
                throw;
            }
            finally
            {
                // Only a connection opened here is closed and disposed, and DBContext is cleared
                // with it. A caller's connection stays in DBContext.
                if (callerOwnsConnection == false)
                {
                    dcn.Close();
                }
                if (callerOwnsConnection == false)
                {
                    dcn.Dispose();
                    this.DBContext = null;
                }
            }

        }

        public virtual void GetPayments(DateTime FromDate, DateTime ToDate)
        {

        }

        // Every row read goes through Fill, so if several rows match, the last one wins. When no
        // row exists the defaults stay as they are, and the method still returns true.
        public virtual bool Load(int VendorID)
        {
            IDataReader reader = DbTools.ExecuteReader("Select * from  Vendors where VendorID = " + VendorID);
            try
            {
                while (reader.Read())
                {
                   // Fill depends on the column order of "Select *" matching its positions.
                   Fill(reader);
                }
            }
            finally
            {
                if (reader != null)
                {

                    reader.Dispose();
                }
            }

            return true;

        }

        // A null connection makes Save open its own connection and transaction, and commit or roll
        // back itself.
        public virtual int Save()
        {
            return Save(null);
        }

        private static string TotalSQl = "(SELECT SUM(value) FROM BillsExpenses WHERE ItemType =" + (int)BillExpenseItemType.NetTotal + " )";

        // Builds a subquery for the sum of NetTotal expense values across all of this vendor's
        // bills. VendorID 0 throws, so callers need a saved vendor.
        private static string GetTotalSQL(int VendorID)
        {

            if (VendorID == 0)
            {
                throw new TORVARAExecption("Vendor ID is not set in the get total sql statment");
            }

            string returnvalue = "(SELECT SUM(value) FROM BillsExpenses  INNER JOIN dbo.VendorBills VB ON VB.BillID = BillsExpenses.BillID And    VendorID="
                + VendorID + "  AND ItemType =" + (int)BillExpenseItemType.NetTotal + " )";
            return returnvalue;
        }


        public virtual Bills GetBills(bool Unpaid)
        {
            Bills returnBills = new Bills();
            string SQL = null;
            // The subquery compared with 0 is the vendor-wide total, so it is true for all rows or
            // for none. The per-bill filter is PaymentStatus, which leaves out bills marked Paid.
            SQL = Bill.BaseSelSql + " where " + GetTotalSQL(this.VendorID)
                    + "  > 0 and  PaymentStatus <>" + (int)BillPaymentStatus.Paid + " and VendorID=" + VendorID;
            IDataReader reader = DbTools.ExecuteReader(SQL);
            try
            {
                while (reader.Read())
                {
                    // Each row becomes a new Bill filled by Bill.Fill. The list keeps the order
                    // the database returns.
                    Bill crec = new Bill();
                    crec.Fill(reader);
                    returnBills.Add(crec);

                }
            }
            finally
            {
                if (reader != null)
                {

                    reader.Dispose();
                }
            }
            return returnBills;

        }

        public virtual void Fill(IDataReader reader)
        {
            // Reads by position with typed getters, so a reordered column or an unexpected NULL in
            // these columns makes Fill throw.
            this.VendorID = reader.GetInt32(0);
            this.Name = reader.GetString(1);
            this.OpenBalance = reader.GetDecimal(2);
            this.CreateDate = reader.GetDateTime(3);
            this.CreateBy = reader.GetInt32(4);
            this.Status = (ObjectStatus)reader.GetInt32(5);
            this.Type = (VendorType)reader.GetValue(6).ToInt();
            // Marks the loaded state as saved, so a Save with no later change returns 0.
            MarkClean();
        }
    }
}
