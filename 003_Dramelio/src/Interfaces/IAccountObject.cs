/*
 * Business object with an account number, document and chart categories and a credit limit, on top
 * of IBusinessObject and IDbChanges.
 */
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;

namespace Dramelio.Interfaces
{
    public interface IAccountObject : IBusinessObject, IDbChanges
    {
        string AccountNumber { get; set; }
        DocumentType DocumentType { get; set; }
        ChartAccountType ChartAccountType { get; set; }
        decimal CreditLimit { get; set; }
    }
}
