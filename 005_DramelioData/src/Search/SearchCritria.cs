/*
 * Declares a contract for producing SQL text, plus two search kinds.
 */
namespace Dramelio.Data.Search
{
    interface SearchCritria
    {
        string GetSQL();
    }

    public enum SearchType
    {
        SearchWhere,
        SearchInner
    }
}
