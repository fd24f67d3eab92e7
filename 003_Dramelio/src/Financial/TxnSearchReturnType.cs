/*
 * Chooses between two transaction search result sets, valued 0 (ThisAccountTxns) and 1
 * (AffectedAccountsTxns).
 */
namespace Dramelio.Financial
{
    public enum TxnSearchReturnType
    {
        ThisAccountTxns,
        AffectedAccountsTxns
    }
}
