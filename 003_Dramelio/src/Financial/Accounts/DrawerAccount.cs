/*
 * An account tied to a safe account, whose ID is kept in the base OtherAccountID. Setting
 * OtherAccountID goes through SafeAccountID. That setter marks the object dirty on a change and
 * clears the cached name. The name is looked up through Accountant again on the next read.
 */
using System;
using Dramelio.Interfaces;
using System.Xml.Serialization;
namespace Dramelio.Financial.Accounts
{
    [XmlRoot("DrawerAccount")]
    [Serializable]
    public class DrawerAccount : SystemAccount , IDrawerAccount 
    {
        private int _SafeAccountID;
        private string _SafeAccountName;
        private bool  _ShowSummery;
     

        public override int OtherAccountID
        {
            get
            {
                return this.SafeAccountID;
            }
            set
            {
                this.SafeAccountID = value;
            }
        }
        public virtual int SafeAccountID
        {
            get { return base.OtherAccountID; }
            set { 

                // The change test uses the private field, while the getter reads
                // base.OtherAccountID.
                if (_SafeAccountID!= value)
                this.dirty = true;
                _SafeAccountID = value;
                base.OtherAccountID = value;
                _SafeAccountName =null;
            
            }
        }

        public override string OtherAccountName
        {
            get { return this.SafeAccountName; }
        }
        public virtual string SafeAccountName
        {
            get { 
                
                // Looked up once and cached until SafeAccountID is set again.
                return _SafeAccountName ??
                (_SafeAccountName =  Accountant.GetAccountName(this.SafeAccountID)); }
        }
        public override DefaultAccountType SysAccountType
        {
            get
            {
                return DefaultAccountType.DrawerAccount;
            }
            // The assigned value is ignored, and the base always receives DrawerAccount.
            set
            {
                base.SysAccountType = DefaultAccountType.DrawerAccount;
            }
        }

    }
}
