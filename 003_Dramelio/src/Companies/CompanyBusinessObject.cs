using System.Collections.Generic;
using Dramelio.Security;
using Dramelio.Common;

namespace Dramelio.Companies
{
    [System.Serializable]
    public abstract class CompanyBusinessObject : TORVARABase 
    {
        protected List<CompanyLink> _companies;
        private CompanyLinkCollection _Companies;

        /// <summary>
        /// Returns the first primary key value cast to int, or 0 when there are no keys; a non-int
        /// first key throws InvalidCastException.
        /// </summary>
        protected internal virtual int Key
        {
            get
            {
                int ret;
                var Pkeys = this.PrimaryKeyValues;
                if (Pkeys.Length > 0)
                    ret = (int)Pkeys[0];
                else
                    ret = 0;
                return ret;
            }
        }
        /// <summary>
        /// Defaults to Unspesified until a subclass sets its own type.
        /// </summary>
        protected CompanyObjectType MyType = CompanyObjectType.Unspesified;

        protected CompanyBusinessObject()
            : base()
        {
            // A saved object is tied to the current company (CreateCompanyLink), as the company
            // filters of the queries expect; accounts are tied where they are made
            // (AccountCollection.CreateObjectAccount).
            Saving += SaveCompanyLink;
        }

        private void SaveCompanyLink(Dramelio.Data.DataCon dcon)
        {
            if (MyType != CompanyObjectType.Unspesified && MyType != CompanyObjectType.Account && Key > 0)
                CompanyLink.CreateLink(MyType, Key, dcon);
        }
    }
}
