/*
 * Roles of the system accounts, each with a fixed integer value. The first block holds distinct
 * values. The later names mostly map other spellings onto one role, so Enum.Parse of "Safe",
 * "SafeBox" or "CashSafeBox" each gives 33.
 */
namespace Dramelio.Financial.Accounts
{
    public enum DefaultAccountType
    {
        UndepositedFundAccount = 0,
        BankAccount = 1,
        ComapnyCreditCardAccount = 2,
        CreditCardIncome = 3,
        CreditCardTipsIncome = 4,
        Cash = 5,
        CashTips = 6,
        ServiceCharge = 7,
        DeliveryCharge = 8,
        Receivable = 9,
        Income = 10,
        PettyCash = 11,
        Checks = 12,
        InventoryAssets = 13,
        UndepositedFundsCreditCard = 14,
        UndepositedFundsTipCreditCard = 15,
        UndepositedFundsTipCash =16,
        UndepositedFundseCheck = 17,
        UndepositedFundsCheck = 18,
        UndepositedFundsGiftCard = 19,
        UndepositedFundsCash = 20,
        AccumulatedDeperciation = 21,
        FurniturrAndEquipment =22,
        CompanyCreditCartd =23,
        PayrollLiablitlites =24,
        SalesTaxPayable=25,
        CapitalStock =26,
        OpeningBalanceEquity =27,
        RetainedEarnings =28,
        ShareholderDistributions =29,
        ContractedServices =30,
        CostOfGoods =31,
        DrawerAccount =32,
        SafeBoxAccount =33,
        /// <summary>
        /// Numbering resumes at 44 after SafeBoxAccount = 33; values 34 to 43 are not assigned in
        /// this enum.
        /// </summary>
        CCMachineAccount = 44,
        DiscountAccount = 45,
        AdjustmentCashAccount = 46,
        EmployeeExpense=47,
        VendorExpense = 48,
        GeneralExpense = 49,
        OtherExpense = 50,
        AdjustmentCash =51,
        GiftCards = 52,
        PaymentAccount = 53,
        AdjustmentCC = 54,
        /// <summary>
        /// Drawer, CashDrawers, GeneralDrawer and daCashBox all equal 32, so at run time they are
        /// one value and cannot be told apart once stored.
        /// </summary>
        Drawer = DrawerAccount, CashDrawers = DrawerAccount, GeneralDrawer = DrawerAccount,
        daCashBox = DrawerAccount, Safe = SafeBoxAccount, SafeBox = SafeBoxAccount, CashSafeBox = SafeBoxAccount,
        CreditCardMachine = CCMachineAccount, CreditMachine = CCMachineAccount,
        CreditcardsMachine = CCMachineAccount, MerchantService = CCMachineAccount, COGS = CostOfGoods,
        COSTOFGOODSSOLD = CostOfGoods, Cost_of_Sales = CostOfGoods, INVENTORY_ASSETS = InventoryAssets,
        SALES_TAX = SalesTaxPayable, Accounts_Receivable = Receivable, CashAccount = Cash, Bank = BankAccount,
        /// <summary>
        /// CreditCard and Credit_Card equal CCMachineAccount (44), not ComapnyCreditCardAccount (2)
        /// or CompanyCreditCartd (23). daCreditcardAccount is the only alias for 2.
        /// </summary>
        BankAccounts = BankAccount, CreditCard = CCMachineAccount, Credit_Card = CCMachineAccount,
        daCreditcardAccount = ComapnyCreditCardAccount, Expense = GeneralExpense, Expences = GeneralExpense,
        ExpensAccount = GeneralExpense, ExpensesAccount = GeneralExpense, ExpensesAccounts = GeneralExpense,
        /// <summary>
        /// Asset brings in the new value 55 and daAssetsAccounts aliases it. After that, each name
        /// takes a new value, 56 through 64.
        /// </summary>
        ExpensesType = GeneralExpense, daExpenses = GeneralExpense, Asset = 55, daAssetsAccounts = Asset,
        SystemChecking = 56, DirectBank = 57, daDebitAccount = 58, daPayrollAccount = 59, Adjustment = 60,
        AllCashFlowAccounts = 61, OtherIncome = 62, Raw_Material = 63, COST_OTHER_LABOR = 64

    }
}
