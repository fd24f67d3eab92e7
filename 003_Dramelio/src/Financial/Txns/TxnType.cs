/*
 * Transaction kinds with implicit values, from Cash 0 through TipCredit 6.
 */
namespace Dramelio.Financial.Txns
{
    public enum TxnType
    {
        Cash,
        CreditCard,
        Check,
        eCheck,
        JournalEntry,
        TipCash,
        TipCredit
    }
}
