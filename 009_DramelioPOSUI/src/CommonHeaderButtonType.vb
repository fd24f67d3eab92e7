''' <summary>
''' StationEdit is 0 and the values follow declaration order. Add new buttons at the end to keep
''' existing numbers.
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

End Enum
