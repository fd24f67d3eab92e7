using Dramelio;

namespace Dramelio.API.Interfaces
{
    /// <summary>
    /// Holds the current company and user for a service call.
    /// </summary>
    public interface IToken
    {
        int CurrentCompanyID { get; }

        int UserID { get; }

        /// <summary>
        /// Request Login procedure, which will be validated using user number
        /// </summary>
        void Login(int code);

        /// <summary>
        /// Overloaded version of the Login to work with user names.
        /// </summary>
        void Login(string userName,string password);

        /// <summary>
        /// Detect user authorization for a given action.
        /// </summary>
        bool IsAuthorized(ActionType open, string name);
    }
}
