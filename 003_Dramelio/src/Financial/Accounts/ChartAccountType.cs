/*
 * Chart-of-accounts categories with fixed integer values, so a stored number keeps its meaning
 * even though the numbering has gaps. The later names are either aliases or new entries. An alias
 * such as Accounts_Payable shares its target's value (38), so parsing either name gives the same
 * number.
 */
namespace Dramelio.Financial.Accounts
{
    public enum ChartAccountType
    {
        Income = 0,
        OtherIncome = 1,
        Expenses = 2,
        OtherExpense = 3,
        GoodsCost = 4,
        OtherCurrentAssets = 22,
        InventoryAsset = 23,
        OtherAsset = 24,
        FixedAsset = 25,
        CreditCard = 26,
        PayrollLiability = 27,
        CurrentLiability = 28,
        LongTermLiability = 29,
        Equity = 30,
        CreditCardTips = 35,
        CashTips = 36,
        Bank = 37,
        Payable = 38,
        PettyCash =39,
        Check = 40,
        Assets = 41,
        CurrentAssets = 42,
        InterestIncome = 44,
        ShippingIncome = 45,
        SalesDiscountIncome = 46,
        FinanceAccount = 47,
        Recievable = 50,
        BankFixed = 51,
        AccunlatedDepreciation = 52,
        ContraExpense = 53,
        ContraIncome = 54,
        SpecialInventory = 55,
        Installments = 56,
        TrackertInstallments = 57,
        FreeInstallments = 58,
        PreviousPayable = 59,
        /// <summary>
        /// Each alias equals an existing member, e.g. Accounts_Receivable = Recievable = 50. A
        /// switch therefore cannot have case labels for both names, and ToString on 50 may return
        /// either name.
        /// </summary>
        Accounts_Payable = Payable, Accounts_Receivable = Recievable, Cost_Of_Goods_Sold = GoodsCost,
        Credit_Card = CreditCard, Current_Asset = CurrentAssets, Current_Liability = CurrentLiability,
        Expense = Expenses, Fixed_Asset = FixedAsset, Long_Term_Liabilty = LongTermLiability,
        Other_Asset = OtherAsset, Other_Current_Asset = OtherCurrentAssets, Other_Expense = OtherExpense,
        Other_Income = OtherIncome, Cash = 60, Accrued_Liability = 61,
        Non_Current_Asset = 62, Non_Posting = 63, Other_Current_Liability = 64, Other_Non_Current_Asset = 65,
        Other_Receivable = 66, NotDefined = 67, Revenue = 68, Capital = 69

    }
}
