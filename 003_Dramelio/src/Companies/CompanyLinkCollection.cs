/*
 * Holds the company links of one parent object for one object type. The parent-aware constructors
 * attach SaveMe to the parent's Saving event, so each save of the parent writes the links through
 * the same DataCon. They also load existing links when the parent already has a positive key. Load
 * picks the query by type, clears the list and adds one CompanyLink per row.
 */
using System;
using System.Collections.Generic;
using System.Collections;
using Dramelio.Data;
using Dramelio.Common;
using System.Data;

namespace Dramelio.Companies
{
    public class CompanyLinkCollection : System.Collections.IEnumerable
    {
        public CompanyLinkCollection(System.Collections.Generic.List<CompanyLink> list)
        {
            // The given list is used as is, not copied, and no parent is set.
            this._internalCollection = list;
        }

        public CompanyLinkCollection()
        {
        }

        public CompanyLinkCollection(CompanyBusinessObject Parent, CompanyObjectType Type)
        {
            this._internalCollection = new List<CompanyLink>();
            this.MyParent = Parent;
            this.MyType = Type;
            this.MyParent.Saving += new Dramelio.Data.GaBase.SavingEventHandler(this.SaveMe);
            if (MyParent.Key > 0)
                this.Load(null);
        }

        readonly CompanyBusinessObject MyParent;
        readonly CompanyObjectType MyType;

        private readonly System.Collections.Generic.List<Dramelio.Companies.CompanyLink> _internalCollection = new List<CompanyLink>();

        public CompanyLinkCollection(CompanyBusinessObject Parent, CompanyObjectType Type, DataCon dcn, List<CompanyLink> companyLinks)
        {
            this._internalCollection = new List<CompanyLink>();
            this.MyParent = Parent;
            this.MyType = Type;
            this.MyParent.Saving += new Dramelio.Data.GaBase.SavingEventHandler(this.SaveMe);
            // The caller's list replaces the fresh one, and Load clears and refills it in place.
            // When the parent key is positive, the passed list therefore ends up holding the
            // loaded links.
            _internalCollection = companyLinks;
            if (MyParent.Key > 0)
                Load(dcn);
        }

        string GetSelectStatment
        {
            get
            {
                // Account links come from CompaniesAccounts, and other types come from
                // CompaniesObjects filtered by the numeric type. Load appends the parent key, so a
                // key of 42 ends the query with "= 42".
                if (MyType == CompanyObjectType.Account)
                    return "Select * from CompaniesAccounts where CompanyAccountId = ";
                return "Select * from CompaniesObjects where Companyobjecttype=" + (int)MyType + " and  CompanyObjectID = ";
            }
        }

        public int Count
        {
            get { return _internalCollection.Count; }
        }

        public System.Collections.IEnumerator GetEnumerator()
        {
            return this._internalCollection.GetEnumerator();
        }

        internal void Load(DataCon dcon)
        {

            bool CloseConnection = false;

            // When no connection is passed in, a private one is made. Because of the flag this
            // method only closes the connection it created itself, not one that the caller
            // supplied.
            if (dcon == null)
            {
                CloseConnection = true;
                dcon = new DataCon(DataCon.ConnectionString);
            }
          
            try
            {
                _internalCollection.Clear();
                // Only CommandText is set, so the connection must be in text mode; CompanyLink
                // restores that mode after each stored-procedure call.
                dcon.CommandText = GetSelectStatment + this.MyParent.Key;
                using (IDataReader reader = dcon.ExecuteReader())
                    while (reader.Read())
                    {
                        CompanyLink link = new CompanyLink(MyParent, MyType);
                        link.Fill(reader);
                        _internalCollection.Add(link);
                    }
            }
            finally
            {
                if (CloseConnection)
                    dcon.Close();
            }
        }

        internal void SaveMe(DataCon dcon)
        {
            // An empty collection still saves one new link, so saving the parent links it to the
            // current company.
            if (_internalCollection.Count == 0)
                _internalCollection.Add(new CompanyLink(this.MyParent, MyType));

            foreach (CompanyLink link in _internalCollection)
                link.SaveMe(dcon);
        }
    }
}
