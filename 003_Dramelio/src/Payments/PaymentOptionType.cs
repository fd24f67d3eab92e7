/*
 * Payment options. The later names are mostly aliases: CreditCard, Credit_Card and Credit all
 * equal AnyCreditDebitPMT (14), so the card brands 9 to 13 are separate values from the generic
 * credit option.
 */
namespace Dramelio.Payments
{
    public enum PaymentOptionType
    {
        OtherCreditCard = 0,
        Cash = 1,
        GiftCard = 2,
        Check = 3,
        eCheck = 4,
        TipCash = 5,
        TipCard = 6,
        TipCheck =7,
        NotSet =8,
        AmericanExpress = 9,
        Discover = 10,
        MasterCard = 11,
        Visa = 12,
        DebitCard = 13,
        AnyCreditDebitPMT =14,
        AnyCashPMT = 15,
        CreditCard = AnyCreditDebitPMT, Credit_Card = AnyCreditDebitPMT, Credit = AnyCreditDebitPMT, CashOut = Cash,
        BankCheck = Check, CashTips = TipCash, CheckTips = TipCheck, Credit_CardTips = TipCard, CCTips = TipCard,
        /// <summary>
        /// Tips_Adjustment equals TipCard (6). CashAndCredit aliases the new value 16, and
        /// numbering continues to OrderPayment 24.
        /// </summary>
        Tips_Adjustment = TipCard, CashAndCreditCard = 16, CashAndCredit = CashAndCreditCard, MoneyOrder = 17,
        iTunes = 18, AisleBuyer = 19, Tips = 20, CorPayment = 21, ExpensePayment = 22, POSPayment = 23,
        OrderPayment = 24
    }
}
