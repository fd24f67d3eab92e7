/*
 * Checks for an existing account by name, document type, id and number, returning an int.
 */
using Dramelio.Financial.Accounts;

namespace Dramelio.Financial
{
    public interface IAccountService
    {

        int CheckAccountExist(string accountName, DocumentType DocType, int accID, string accNum);
    }

}
