/*
 * An account tied to a second, bank account, whose ID is stored in the base OtherAccountID.
 * Setting OtherAccountID goes through BankAccountID, which marks the object dirty when the value
 * changes and clears the cached bank name. The name is fetched again on the next read.
 */
using System;
using Dramelio.Interfaces;
using System.Xml.Serialization;
namespace Dramelio.Financial.Accounts
{
    [XmlRoot("CCMachineAccount")]
    [Serializable]
    public class CCMachineAccount : SystemAccount, ICCMachineAccount 
    {
         private int _BankAccountID;
        private string _BankAccountName;
        private bool _ShowSummery;

        public string BankAccountName
        {
            // Fetched through Accountant.GetAccountName on first read and cached until
            // BankAccountID is set.
            get { return _BankAccountName ??
                (_BankAccountName =  Accountant.GetAccountName(this.BankAccountID)); }
        }

        public CCMachineAccount()
        {
            Console.Write("");
        }

        public override int OtherAccountID
        {
            get
            {
                return this.BankAccountID;
            }
            set
            {
                this.BankAccountID = value;
            }
        }

        public override string OtherAccountName
        {
            get { return this.BankAccountName; }
        }

        public virtual int BankAccountID
        {
            get { return base.OtherAccountID; }
            set
            {
                // The change test uses the private field, while the getter reads
                // base.OtherAccountID.
                if (_BankAccountID != value)
                    this.dirty = true;
                _BankAccountID = value;
                _BankAccountName = null;
                base.OtherAccountID = value;

            }
        }

        public override DefaultAccountType SysAccountType
        {
            get
            {
                return DefaultAccountType.CCMachineAccount;
            }
            // Whatever value is assigned, the base is always set to CCMachineAccount, so this
            // account type cannot be changed.
            set
            {
                base.SysAccountType = DefaultAccountType.CCMachineAccount ;
            }
        }

       
    }
    
}
