using System;

namespace Dramelio.Payments
{
    /// <summary>
    /// Splits the amount due of a case between cash and card for the payment screen. A cash kind
    /// starts with all of it in cash, a card kind all on the card; cash and card together start
    /// all in cash when CashFirst, else all on the card.
    /// </summary>
    public class MultiPaymentCalculator
    {
        public MultiPaymentCalculator(decimal GTotal, PaymentOptionType PayType, bool CashFirst)
        {
            this.GTotal = GTotal;
            this.PayType = PayType;
            switch (PayType)
            {
                case PaymentOptionType.Cash:
                case PaymentOptionType.TipCash:
                case PaymentOptionType.AnyCashPMT:
                case PaymentOptionType.Check:
                case PaymentOptionType.GiftCard:
                    CashPayment = GTotal;
                    break;
                case PaymentOptionType.OtherCreditCard:
                case PaymentOptionType.AmericanExpress:
                case PaymentOptionType.Discover:
                case PaymentOptionType.MasterCard:
                case PaymentOptionType.Visa:
                case PaymentOptionType.DebitCard:
                case PaymentOptionType.AnyCreditDebitPMT:
                case PaymentOptionType.TipCard:
                    CreditPayment = GTotal;
                    break;
                default:
                    if (CashFirst) CashPayment = GTotal; else CreditPayment = GTotal;
                    break;
            }
        }

        public PaymentOptionType PayType { get; private set; }

        /// <summary>
        /// The amount due.
        /// </summary>
        public decimal GTotal { get; private set; }

        public decimal CashPayment { get; set; }

        public decimal CreditPayment { get; set; }

        public decimal CashValue
        {
            get { return CashPayment; }
        }

        public decimal CreditValue
        {
            get { return CreditPayment; }
        }

        /// <summary>
        /// What goes on the card: its share of the amount due, no more.
        /// </summary>
        public decimal NetCCPayment
        {
            get { return Math.Min(CreditPayment, Math.Max(GTotal - CashPayment, 0)); }
        }
    }
}
