''' <summary>
''' Declares three enumerations in which a few base members carry the distinct values and every
''' further member is an alias set equal to one of them, so differently spelled names compare as the
''' same value. SelectionType has four distinct values (0 to 3) and ControlMode three (0 to 2),
''' while SelectionListType counts up from None to vInventoryItemPackage before its alias block.
''' Because aliases share a value, turning one back into text can give any name with that value, and
''' a Select Case listing an alias and its base member in separate arms only ever runs the first.
''' </summary>
Public Enum SelectionType
    OneSelection
    MultiSelection
    JustButton
    None
    ''' <summary>
    ''' One through lit all equal OneSelection (0); an alias without an explicit value would instead
    ''' continue from None (3) and become 4.
    ''' </summary>
    One = OneSelection
    [Single] = OneSelection
    SingleSelect = OneSelection
    Singe = OneSelection
    RadioBox = OneSelection
    ID = OneSelection
    eTable = OneSelection
    lit = OneSelection
    ''' <summary>
    ''' Mutiple, MultiSelect and t_CheckBox carry 1, and Standard and Selector carry 2 along with
    ''' JustButton.
    ''' </summary>
    Mutiple = MultiSelection
    MultiSelect = MultiSelection
    t_CheckBox = MultiSelection
    Standard = JustButton
    Selector = JustButton
End Enum

''' <summary>
''' Normal is 0, Adding 1 and Editing 2; every alias below resolves to 0 or 2, so none of them,
''' Addmode included, compares equal to Adding.
''' </summary>
Public Enum ControlMode
    Normal
    Adding
    Editing
    Split = Editing
    Browse = Normal
    View = Normal
    Regular = Normal
    Empty = Normal
    Edit = Editing
    EditMode = Editing
    Addmode = Editing
    Open = Editing
End Enum 

''' <summary>
''' Values are implicit, counting from None = 0. Inserting a member renumbers every later one.
''' </summary>
Public Enum SelectionListType
     ''' <summary>
     ''' None is 0, which is also the value of any SelectionListType variable or field never
     ''' assigned.
     ''' </summary>
     None
Employees
Vendors
Custom
EmpoyeeRoles
WareHouses
SafeBoxes
Drawers
Stations
CCMachines
BankAccount
Payroll
PayrollAgencies
ExpenseTypes
DepositAccountts
ReminderDate
UnitMeasres
LineItem
CasePaymentItem
GuestComment
SubItemPreSet
Tables
PriceLists
WeekDays
Categories
CategoriesSalesOnly
CategoriesInventoryOnly
    ''' <summary>
    ''' Counting from None, Accounts is 27, and the base list ends at vInventoryItemPackage = 55.
    ''' </summary>
    Accounts
    AllCashFlowAccounts
    AdjustmentAccounts
    OtherIncomeAccounts
    CashAccount
    Expenses
    COGS
    ExpenseAccount
    ARAccount
    InventoryAccount
    Credit_Cards
    Liability_Accounts
    Other_Current_Asset_Accounts
    AssetsAccounts
    DebitAccounts
    VendorsDebitAccounts
    PayrollAccounts
    ExpenseCategory
    GiftCategory
    ItemDynamic
    GenericItems
    Locations
    Multiple
    PriceManager
    PriceModifier
    SecurityLevel
    StoneType
    StoneClarity
    vInventoryItemPackage
    ' Other names the screens use for the members above.
    Employee = Employees
    EmployeeState = Employees
    EmployeeList = Employees
    EmployeesList = Employees
    EmpEditor = Employees
    Vendor = Vendors
    VendorsList = Vendors
    SUPPLIERS = Vendors
    EmployeeRole = EmpoyeeRoles
    EmployeeRoles = EmpoyeeRoles
    EmployeRoles = EmpoyeeRoles
    Role = EmpoyeeRoles
    UserRoles = EmpoyeeRoles
    WareHouse = WareHouses
    SafeBox = SafeBoxes
    Safe = SafeBoxes
    SafeAccount = SafeBoxes
    SafeBoxAccount = SafeBoxes
    Drawer = Drawers
    CashDrawer = Drawers
    DrawerAccount = Drawers
    Station = Stations
    StationsOnly = Stations
    StationsPrinters = Stations
    PrinterLayout = Stations
    CCMachine = CCMachines
    CreditCardMachine = CCMachines
    BankAccounts = BankAccount
    Bank = BankAccount
    Bank_Account = BankAccount
    BankAccountSimple = BankAccount
    Checking_Accounts = BankAccount
    Payrolls = Payroll
    PayrollList = Payroll
    Pay = Payroll
    PayrollAgency = PayrollAgencies
    PayrollAgengcy = PayrollAgencies
    Agency = PayrollAgencies
    AgenciesVendors = PayrollAgencies
    ExpenseType = ExpenseTypes
    Exptype = ExpenseTypes
    DepositAccount = DepositAccountts
    Deposit_Account = DepositAccountts
    Account_Income = DepositAccountts
    DepostiAccount = DepositAccountts
    DesposieAccount = DepositAccountts
    Reminder = ReminderDate
    ReminderItem = ReminderDate
    UnitMeasure = UnitMeasres
    UnitMeasures = UnitMeasres
    Unit_Measure = UnitMeasres
    MeasureUnit = UnitMeasres
    UnitsList = UnitMeasres
    rt_UnitMeasures = UnitMeasres
    LineItems = LineItem
    Item = LineItem
    MenuItems = LineItem
    CasePayment = CasePaymentItem
    CreditCardPayments = CasePaymentItem
    CCCharge = CasePaymentItem
    GuestComments = GuestComment
    Guest_Comment = GuestComment
    Comment = GuestComment
    CoGuestComment = GuestComment
    SubItem = SubItemPreSet
    ItemSubItems = SubItemPreSet
    Table = Tables
    DestinationTable = Tables
    PriceList = PriceLists
    PriceListSet = PriceLists
    DayOfWeek = WeekDays
    WeekDaysList = WeekDays
    Category = Categories
    ItemCategory = Categories
    ProductCategory = Categories
    MenuCategory = Categories
    ''' <summary>
    ''' These map to the sales-only (25) and inventory-only (26) members, not to Categories (24).
    ''' </summary>
    POSCategory = CategoriesSalesOnly
    InventoryCategory = CategoriesInventoryOnly
    Account = Accounts
    COGSAccount = COGS
    ''' <summary>
    ''' A member added after this line without a value would take ExpenseAccount plus one, 35, and
    ''' so equal ARAccount.
    ''' </summary>
    Expense_Accounts = ExpenseAccount
End Enum
