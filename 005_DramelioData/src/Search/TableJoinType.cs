/*
 * Enumerates the table join kinds, including None, for search code.
 */
namespace Dramelio.Data.Search
{
    public enum TableJoinType
    {
        Inner,
        Left,
        Right,
        OuterLeft,
        OuterRight,
        None
    }

}
