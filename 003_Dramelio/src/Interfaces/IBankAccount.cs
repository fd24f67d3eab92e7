/*
 * Bank account contract: bank details, type, parent link, child account objects and credit limit.
 * ID and Balance have no setter here.
 */
using Dramelio.Financial.Accounts;
using System;
using System.Collections.Generic;

namespace Dramelio.Interfaces
{
    public interface IBankAccount
    {
        int ID { get; }
        string BankName { get; set; }
        string BankAccountNumber { get; set; }
        BankAccountType BankAccountType { get; set; }
        IList<IAccountObject> Childrens { get; }
        int ParentID { get; set; }
        DateTime CreateDate { get; set; }
        decimal CreditLimit { get; set; }
        decimal Balance { get; }
    }
}
