/*
 * Maps a company onto the Companies table keyed by CompanyID, serialized under the Companies XML
 * root. Save forwards to the base Save with a null argument.
 */
using System;
using System.Xml.Serialization;
using Dramelio.Data.Attributes;
using Dramelio.Data;

namespace Dramelio.Companies
{
    [Serializable()]
    [DBTable("Companies", new string[] { "CompanyID" }, "")]
    [XmlRoot("Companies")]
    public class Company : TORVARABase
    {
        public Company()
        {
        }

        public Company(int CompanyID)
        {
        }

        #region Public Methods
        public virtual int Save()
        {
            return base.Save(null);
        }
        #endregion
    }
}
