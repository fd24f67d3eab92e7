using Dramelio.Common;
using Dramelio.Data.Tools;


namespace Dramelio.Financial.Taxes
{
    /// <summary>
    /// Collection of TaxAgency class with additional methods.
    /// </summary>
    public class TaxAgencies : GList<Agency> 
    {
        public void Load() 
        {
        }

        /// <summary>
        /// This returns null on every call, so callers must check the result before using it.
        /// </summary>
        public static TaxAgencies GetList() 
        {
            TaxAgencies lList = null;
            return lList; 
        }
    }
}
