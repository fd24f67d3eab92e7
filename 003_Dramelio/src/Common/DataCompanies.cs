namespace Dramelio.Common
{
    /// <summary>
    /// The company data the program works on; Logged is the company of the current session.
    /// </summary>
    public class DataCompanies
    {
        public virtual int CompanyID { get; protected set; }

        public static DataCompanies Logged
        {
            get { return new DataCompanies { CompanyID = Services.CurrentCompanyID }; }
        }
    }
}
