/*
 * Abstract base for account business objects. It tags each instance with the Account object type
 * and requires subclasses to expose their Account.
 */
namespace Dramelio.Financial
{
    using Dramelio.Exceptions;
    using Dramelio.Interfaces;
    using System;
    using System.Xml.Serialization;
    using Dramelio.Data.Tools;
    using Dramelio.Data;
    using System.Data.Common;
    using Dramelio.Companies;
    using System.Windows.Forms;
    using Dramelio.Common.SQLS;

    [Serializable, XmlRoot("BaseAccount")]
    public abstract class BaseAccount : CompanyBusinessObject, IBaseAccount, IGaBase
    {
        #region Attributes
        protected int _accountID;


        /// <summary>
        /// The three totals start at -1, not zero.
        /// </summary>
        private decimal _CurrentBalance = -1M;
        private decimal _CurrentCredit = -1M;
        private decimal _CurrentDebit = -1M;        
        #endregion
        #region Constructors
        public BaseAccount()
        {
            // Setting this in the constructor gives every subclass instance the Account type
            // without the subclass setting it.
            MyType = CompanyObjectType.Account;
        }
        #endregion

        public abstract Dramelio.Financial.Accounts.Account Account { get; }

    }
}
