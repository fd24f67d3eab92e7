/*
 * Maps one row of the PaymentOptions table to an object. The constructor loads a row by id through
 * Load, and Fill reads the columns by position. Save runs SaveMe and then the base save inside one
 * transaction, which is either its own or one the caller passes in. For a new option, SaveMe
 * creates a chart account, and that account's id becomes PaymentOptionID. After a successful save,
 * the payment option caches are reset.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Text;
using Dramelio.Common;
using Dramelio.Data;
using Dramelio.Data.Attributes;
using Dramelio.Data.Tools;
using Dramelio.Common.Caching;
using Dramelio.Model.Employees.Commissions;
using Dramelio.Model.Employees;
using Dramelio.Financial.Accounts;
using Dramelio.Sync;
using Dramelio.Interfaces;
using System.ComponentModel;
using Dramelio.Payments;
using System.Xml.Serialization;

namespace Dramelio.Payments
{
    [Serializable]
    [XmlRoot("PaymentOptions")]
    [DBTable("PaymentOptions", new String[] { "PaymentOptionID" }, "", "FillPricekey")]
    public class PaymentOption : SyncListBASE, Dramelio.Interfaces.IBaseAccount, IGaBase
    {

        // Used by SaveMe as the account suffix and inside the account code; for a new option,
        // whose id is 0, the code becomes "0-PayOpt".
        public const string Suffex = "PayOpt";
        // Set by SaveMe: true when PaymentOptionID is 0, meaning the option has not been stored
        // yet.
        private Boolean addFlag;
        #region members declaration

        // Returns PaymentOptionID, because SaveMe gives the option the id of the chart account it
        // creates.
        public virtual int AccountID { get { return PaymentOptionID; } }
        private List<EmployeeComission> _Commissions;
        private GlobalComissionCollection _GlblCommissions;
        [DBField("PaymentOptionID", SqlDbType.Int, false, false)]
        public virtual int PaymentOptionID { get; protected set; }
        [DBField("PaymentType", SqlDbType.Int, false, false)]
        public virtual PaymentOptionType PaymentType { get; set; }
        [DBField("Name", SqlDbType.Int, false, false)]
        public virtual string Name { get; set; }
        protected virtual string AccountName { get { return Name; } set { Name = value; } }
        [DBField("Comment", SqlDbType.Int, true, false)]
        public virtual string Comment { get; set; }
        [DBField("Code", SqlDbType.Int, true, false)]
        public virtual string Code { get; set; }
        [DBField("UseGateway", SqlDbType.Bit, false, false)]
        public virtual bool UseGateway { get; set; }
        [DBField("Status", SqlDbType.Int, false, false)]
        public virtual ObjectStatus Status { get; set; }
        // Loaded on first read and then kept in the field; setting it to null makes the next read
        // load it again.
        public virtual List<EmployeeComission> Comissions { get { return _Commissions ?? (_Commissions = _Commissions.GetPMTComissions(PaymentOptionID)); } protected set { _Commissions = value; } }
        // Loaded on first read from the current PaymentOptionID and cached, as for Comissions.
        public virtual GlobalComissionCollection GlblCommissions { get { return _GlblCommissions ?? (_GlblCommissions = GlobalComissionCollection.GetPMTComissions(PaymentOptionID)); } protected set { _GlblCommissions = value; } }
        private int _parentAccountID;
        [Browsable(false)]
        public virtual int ParentAccountID
        {
            get { return _parentAccountID; }
            set { _parentAccountID = value; }
        }
        #endregion
        #region cto
        private Dramelio.Financial.Accounts.Account _account;
        public virtual Account Account
        {
            // Built from PaymentOptionID on first read and reused after that.
            get { return _account ?? (_account = new Account(PaymentOptionID)); }
            protected set { _account = value; }
        }
        public PaymentOption(int PMTOptionID)
        {
            // Name and Code start empty, so they are not null unless Fill sets them; Comment stays
            // null until it is loaded.
            Name = "";
            Code = "";
            // An id of 0 or less skips the database and leaves a blank option ready to insert.
            if (PMTOptionID > 0) Load(PMTOptionID);
        }

        public PaymentOption()
            : this(0)
        {
        }
        #endregion

        #region public services

        /// <summary>
        /// load PaymentOption from Database
        /// </summary>
        /// <returns>always true</returns>
        public virtual bool Load(Int32 PaymentOptionID)
        {

            // Selects every column; Fill reads them by ordinal, so the table's column order must
            // match the order Fill expects.
            using (System.Data.IDataReader reader = DbTools.ExecuteReader("Select * from PaymentOptions Where PaymentOptioNID =" + PaymentOptionID, null, DataCon.ConnectionString))
            {
                // Each row is filled into this object, so the last row wins. With no rows, the
                // values set by the constructor remain, and the method still returns true.
                while(reader.Read())
            
                    Fill(reader);
            }
            return true;
        }

        private void SaveMe(DataCon dcn)
        {
            // Only unsaved options go further; existing ones return here, so their chart account
            // is never touched again.
            addFlag = PaymentOptionID == 0;
            if (!addFlag)
                return;
            // insert new chart account
            DocumentType tmpType = DocumentType.Financial;
            Int32 tmpPid = 0;
            // The default parent type, UndepositedFundAccount, stays for GiftCard, Check and any
            // type the switch does not list.
            DefaultAccountType tmpAccountType = DefaultAccountType.UndepositedFundAccount;
            switch (PaymentType)
            {
                case PaymentOptionType.OtherCreditCard:
                    tmpAccountType = DefaultAccountType.CreditCardIncome;
                    break;
                case PaymentOptionType.Cash:
                     tmpAccountType = DefaultAccountType.PettyCash;
                    break;
                case PaymentOptionType.GiftCard:
                    break;
               
                case PaymentOptionType.Check:
                    break;
                case PaymentOptionType.eCheck:
                    tmpAccountType = DefaultAccountType.BankAccount;
                    break;
               
                case PaymentOptionType.TipCash:
                    tmpAccountType = DefaultAccountType.CashTips;
                    break;
                case PaymentOptionType.TipCard:
                    tmpAccountType = DefaultAccountType.CreditCardTipsIncome;
                    break;
            }
            
            // An explicit ParentAccountID wins; otherwise the default system account for the
            // chosen type is used. For example, Cash with ParentAccountID 0 is placed under the
            // PettyCash system account.
            tmpPid = ParentAccountID != 0 ? ParentAccountID : Accountant.GetDefaultSysAccount(tmpAccountType).AccountID;
            // we cannot edit name and code of this chart account
            PaymentOptionID = AccountCollection.CreateObjectAccount(PaymentOptionID, Suffex, Name, PaymentOptionID + "-" + Suffex, tmpType, ChartAccountType.Assets, 0, tmpPid, dcn).AccountID;

        }

        /// <summary>
        /// Saves the payment option using its own transaction
        /// </summary>
        /// <returns></returns>
        public virtual bool Save()
        {
            return Save(null);
        }

        public virtual bool Save(DataCon dcon)
        {
            Boolean ret = false;
            // An unchanged object returns false without opening a connection.
            if (dirty == false) return ret;
            Boolean useExternTransaction;
            // get Tran
            useExternTransaction = (dcon != null);
            // Without a caller's DataCon, a new one is created and committed here; with one,
            // committing is left to the caller.
            if (!useExternTransaction)//  not using external transaction so 
                dcon = new DataCon(DataCon.ConnectionString);
            try
            {
                // SaveMe runs first so that a new option already has its PaymentOptionID when
                // base.Save runs.
                SaveMe(dcon);

                // save Base
                base.Save(dcon);

                // if not use extern transaction
                if (!useExternTransaction) dcon.Commit();

                // reset cache
                CacheStorage.ResetItem(CacheItemStatusType.PaymentOptions);
                ret = true;
                // Both cache resets run only after a successful save, so later reads do not see
                // stale payment options.
                PaymentOptionCollection.resetCache();
            }
            catch (Exception ex)
            {
                // Rolls back even a caller's transaction, then rethrows the exception, so the
                // method never returns false because of a failure.
                dcon.RollBack();
                throw ex;
            }

            return ret;
        }

       
    
        #endregion

        #region private services

        /// <summary>
        /// fill Current PaymentOption from current DataReader
        /// 
        /// this assume that all columns need fill exists in reader
        /// so order 
        ///     PaymentOptionID: INT
        ///     Name: STRING
        ///     Code: STRING
        ///     Comment: STRING
        ///     UseGateway: BIT
        ///     Status: INT
        ///     PaymentType: INT
        ///     
        /// </summary>
        public virtual void Fill(IDataReader reader)
        {
            // Name, UseGateway, Status and PaymentType are read without a null check, so those
            // columns must hold values; a null Code or Comment leaves the previous value in place.
            PaymentOptionID = reader.GetInt32(0);
            Name = reader.GetString(1);
            if (!reader.IsDBNull(2)) Code = reader.GetString(2);
            if (!reader.IsDBNull(3)) Comment = reader.GetString(3);
            UseGateway = reader.GetBoolean(4);
            Status = (ObjectStatus)reader.GetInt32(5);
            PaymentType = (PaymentOptionType)reader.GetInt32(6);
        }


        
        #endregion
    }
}
