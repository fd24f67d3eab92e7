namespace Dramelio.Data.Tools
{
    /// <summary>
    /// Marks list objects (clients, items) kept in step with an outside system's lists, as
    /// IQBTxnObject marks its transactions.
    /// </summary>
    public interface IQBListObject
    {
    }
}
