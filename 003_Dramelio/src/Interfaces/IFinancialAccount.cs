/*
 * Chart-of-accounts entry: number, document and chart categories, parent link, active flag and
 * child account objects. DisplayName and Childrens are read-only here.
 */
using System.Collections.Generic;
using Dramelio.Data.Tools;
using Dramelio.Financial.Accounts;

namespace Dramelio.Interfaces
{
    public interface IFinancialAccount : IBaseAccount, IGaBase
    {
         string AccountNumber { get; set; }
         DocumentType DocumentType { get; set; }
         ChartAccountType ChartAccountType { get; set; }
         IList<IAccountObject> Childrens { get; }
         int ParentID { get; set; }
         bool Active { get; set; }
         string DisplayName { get; }
    }
}
