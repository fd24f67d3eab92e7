/*
 * Lists the action codes that authorization checks such as IToken.IsAuthorized are asked about.
 * Members through ChargeCCManualy carry distinct explicit values from 0 to 41. A second group
 * reuses those values under other names, and a last run adds new codes from 42 to 60.
 */
namespace Dramelio
{    
    public enum ActionType
    {
        /// <summary>
        /// Zero is what an unassigned ActionType field holds.
        /// </summary>
        Unspesified = 0,
        Assign = 1,
        Delete = 2,
        Add = 3,
        Edit = 4,
        Open = 5,
        Close =6,
        Activate=7,
        Deactivate=8,
        Lock = 9,
        Unlock =10,
        View = 11,
        Print = 12,
        Reopen = 13,
        Sync = 14,
        ChangeStatus = 15,
        Load =16,
        Save = 17,
        LogIn = 18,
        LogOut = 19,
        UnAssign = 20,
        Cancel = 21,
        PrintAndClose = 22,
        SendEmail = 23,
        SyncError=24,
        SendToStations = 25,
        Bill = 26,
        ChangeDiscount = 27,
        ChangeJobCharges = 28,
        ChangeTaxes = 29,
        Split = 30,
        ApplicationError = 31,
        ApplicationThreadError = 32,
        HoldItem = 33,
        FireItem = 34,
        CloseCash = 35,
        CloseCreditCard = 36,
        EditOtherObjects = 37,
        ViewOtherObjects=38,
        Merge = 39,
        SwipingCC = 40,
        ChargeCCManualy = 41,
        /// <summary>
        /// Each alias from here on equals an earlier value. For example, Void, Change and
        /// InsertItems all equal Delete (2). A switch therefore cannot list an alias and its target
        /// as separate cases, and ToString on a shared value may print either name.
        /// </summary>
        AddDiscount = ChangeDiscount, ChangeService = ChangeJobCharges, CloseTable = CloseCash,
        CloseTableCC = CloseCreditCard, SplitMerge = Split, ReopenTable = Reopen, PrintCommand = Open,
        EditOtherEmployeeChecks = EditOtherObjects, ChangeEmployeeOrder = EditOtherObjects,
        ViewOtherEmployeeChecks = ViewOtherObjects, ViewEmployeeOrder = ViewOtherObjects, Modify = Edit,
        AssignEmployee = Edit, Transfer = Edit, Revise = View, Read = View, ReportCollections = View, Write = Save,
        Navigate = Save, ChangeSettings = Save, Create = Add, Purchase = Add, Void = Delete, Change = Delete,
        /// <summary>
        /// Exit opens new values: Exit through UnHandledException take 42 to 60, each distinct, and
        /// FinalArchives equals Exit.
        /// </summary>
        Send = Save, InsertItems = Delete, Hold = Print, Exit = 42, FinalArchives = Exit, Fire = 43,
        CloseDrawer = 44, DatasourceChanged = 45, Null = 46, ChangeTip = 47, CompOrder = 48, ChargeManualy = 49,
        ChargeUsingGiftCard = 50, Export = 51, Action = 52, Error = 53, Eror = 54, Exception = 55, FormError = 56,
        Interface = 57, SystemError = 58, UIError = 59, UnHandledException = 60
    }
}
