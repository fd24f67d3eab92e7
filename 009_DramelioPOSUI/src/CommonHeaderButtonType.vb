''' <summary>
''' Gives each header button one integer code that the header and the screen handlers share. The
''' first 28 members count up from 0 (StationEdit is 0 and chbtDCenter is 27). Every later name is
''' set to one of those members and shares its number, so chbtTablesEditor, TableLayout and
''' TableLayoutCenter are all 5 and any test on one matches the others. ToString on such a value may
''' return any of its names. A member added after chbtInventoryList would get 3 and clash with
''' ReportCenter.
''' </summary>
Public Enum CommonHeaderButtonType
    StationEdit
    VoidReport
    ItemsReport
    ReportCenter
    InventoryCenter
    TableLayoutCenter
    Preferences
    VendorCenter
    ReminderView
    CategoryReport
    EmployeesReport
    HourlyReport
    MenuCatalog
    StationAdd
    AccountingCenter
    EmployeeCenter
    RecieveItem
    CCTxnLog
    ReportEditCenter
    AdminReport
    PriceListManager
    GiftCards
    AddressBook
    Reports
    GPrintPreview
    chbtSALESREPORT
    chbtRevivewReports
    chbtDCenter
    ' The header raises the first name, the screen handlers test the second; both stand for one button.
    Inventory = InventoryCenter
    TableLayout = TableLayoutCenter
    chbtTablesEditor = TableLayoutCenter
    Employees = EmployeeCenter
    chbtEmpManagement = EmployeeCenter
    Catalog = MenuCatalog
    chbtItemEditViewer = MenuCatalog
    Vendors = VendorCenter
    chbtVendorCenter = VendorCenter
    Stations = StationEdit
    chbtStationsEditor = StationEdit
    chbtStationsManager = StationAdd
    AccountList = AccountingCenter
    chbtTasks = AccountingCenter
    chbtCCLog = CCTxnLog
    ReportEditor = ReportEditCenter
    chbtReportsList = ReportEditCenter
    ReportsCenter = ReportCenter
    chbtReportsCenter = ReportCenter
    PriceManager = PriceListManager
    GiftCardCenter = GiftCards
    GiftCardMgr = GiftCards
    Reminders = ReminderView
    chbtRemiders = ReminderView
    chbtCategoriesSalesReports = CategoryReport
    chbtEmployeeSaleReport = EmployeesReport
    chbtHourlyRep = HourlyReport
    chbtInventoryList = ItemsReport
End Enum
