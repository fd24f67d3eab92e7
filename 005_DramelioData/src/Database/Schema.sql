-- Schema.sql: the database that the program reads and writes (SQL Server, plain T-SQL, batches split by GO).
-- Columns follow the [DBField] attributes of the classes and the SQL text of the parts. Tables read
-- with "Select *" and filled by position keep the column order of their Fill method.
-- Accounts is the supertype: Clients.ID, Employees.ID, Vendors.VendorID, PaymentOptions.PaymentOptionID,
-- Agencies.AgencyID, categories.ID, LineItems.ID and BillsExpenseTypes.BillExpenseTypeID equal
-- Accounts.AccountID, so these keys are not identity columns.
-- Cases, CaseItems and CasesExpenses hold every order, live and archived. CurrentCases (the live
-- orders, ArchiveID still null), CurrentCaseItems and CurrentCasesExpenses are single-table views over
-- them that the code also updates, inserts into and deletes from, as SQL Server allows for such views.

-- ===================================================================== companies and accounts

CREATE TABLE Companies (
    CompanyID int NOT NULL PRIMARY KEY,
    CompanyName nvarchar(100) NULL
)
GO

CREATE TABLE Accounts (
    AccountID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ParentID int NULL,
    AccountName nvarchar(100) NULL,
    AccountNumber nvarchar(50) NULL,
    DocumentType int NOT NULL DEFAULT 0,
    ChartAccountType int NOT NULL DEFAULT 0,
    OpenBalance decimal(18,2) NOT NULL DEFAULT 0,
    CreditLimit decimal(18,2) NOT NULL DEFAULT 0,
    Active bit NOT NULL DEFAULT 1,
    CreateDate datetime NULL DEFAULT GETDATE(),
    Balance decimal(18,2) NOT NULL DEFAULT 0,
    SyncStatus int NOT NULL DEFAULT 0
)
GO

CREATE TABLE CompaniesAccounts (
    CompanyID int NOT NULL,
    CompanyAccountID int NOT NULL
)
GO

CREATE TABLE CompaniesObjects (
    CompanyID int NOT NULL,
    CompanyObjectID int NOT NULL,
    CompanyObjectType int NOT NULL
)
GO

CREATE TABLE DefaultAccounts (
    DefaultAccountID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    AccountID int NOT NULL,
    EnumValue int NOT NULL,
    AccountName nvarchar(100) NULL,
    ExpensePayType bit NOT NULL DEFAULT 0,
    ShowSum bit NOT NULL DEFAULT 0,
    OtherAccountID int NULL
)
GO

CREATE TABLE Txns (
    TxnID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EntryID int NOT NULL,
    ParentID int NULL,
    AccountID int NOT NULL,
    CaseID int NULL,
    InvoiceCode nvarchar(50) NULL,
    TxnDate datetime NULL DEFAULT GETDATE(),
    DocumentType int NOT NULL DEFAULT 0,
    Debit decimal(18,2) NOT NULL DEFAULT 0,
    Credit decimal(18,2) NOT NULL DEFAULT 0,
    EquivCredit decimal(18,2) NOT NULL DEFAULT 0,
    EquivDebit decimal(18,2) NOT NULL DEFAULT 0,
    EquivRate decimal(18,6) NOT NULL DEFAULT 1,
    VariantID int NULL,
    CompanyID int NULL
)
GO

CREATE TABLE TxnEntries (
    EntryID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ParentID int NULL,
    EntryDate datetime NULL DEFAULT GETDATE(),
    CaseID int NULL,
    CurrencyCode nvarchar(10) NULL,
    EquivRate decimal(18,6) NOT NULL DEFAULT 1,
    ArchiveID int NULL,
    VendorBillID int NULL,
    PayrollPaymentID int NULL,
    CheckID int NULL,
    Memo nvarchar(500) NULL,
    CreateBy int NULL,
    CreateDate datetime NULL DEFAULT GETDATE()
)
GO

CREATE TABLE Checks (
    CheckID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FromAccount int NULL,
    ToAccount int NULL,
    Value decimal(18,2) NOT NULL DEFAULT 0,
    Type int NOT NULL DEFAULT 0,
    Status int NOT NULL DEFAULT 0,
    Name nvarchar(100) NULL,
    CheckNum nvarchar(50) NULL,
    Memo nvarchar(500) NULL,
    PrintDate datetime NULL,
    DueDate datetime NULL,
    ExpireDate datetime NULL,
    TxnID nvarchar(50) NULL,
    SyncStatus int NOT NULL DEFAULT 0,
    SyncDate datetime NULL,
    CreateDate datetime NULL DEFAULT GETDATE()
)
GO

CREATE TABLE CheckItems (
    CheckItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CheckID int NOT NULL,
    AccountID int NOT NULL,
    Amount decimal(18,2) NOT NULL DEFAULT 0,
    Memo nvarchar(500) NULL
)
GO

CREATE TABLE CheckExpenses (
    CheckExpenseID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CheckID int NOT NULL,
    AccountID int NOT NULL,
    Amount decimal(18,2) NOT NULL DEFAULT 0,
    ReferenceID int NULL,
    Memo nvarchar(500) NULL
)
GO

CREATE TABLE Archives (
    ArchiveID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CreateDate datetime NOT NULL,
    CreateBy int NOT NULL,
    BusinessDate datetime NOT NULL,
    CompanyID int NOT NULL
)
GO

CREATE TABLE Agencies (
    AgencyID int NOT NULL PRIMARY KEY,
    AgencyName nvarchar(100) NOT NULL,
    Type int NOT NULL
)
GO

-- ===================================================================== employees, security, payroll

CREATE TABLE Employees (
    ID int NOT NULL PRIMARY KEY,
    Name nvarchar(100) NULL,
    Active bit NOT NULL DEFAULT 1,
    EmployeeType int NOT NULL DEFAULT 0,
    Code nvarchar(50) NULL,
    UserName nvarchar(50) NULL,
    Password nvarchar(100) NULL,
    Email nvarchar(100) NULL,
    HourlyRate decimal(18,2) NOT NULL DEFAULT 0,
    LastLogin datetime NULL,
    Mailerrors bit NOT NULL DEFAULT 0,
    MailNotifiyNewCases bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE EmployeesSettings (
    EmployeeSettingID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmployeeID int NOT NULL,
    SettingName nvarchar(100) NOT NULL,
    SettingValue nvarchar(500) NOT NULL
)
GO

CREATE TABLE EmployeesTimeSheet (
    EmployeeTimeSheetID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmployeeID int NOT NULL,
    ArchiveID int NULL,
    ClockIn datetime NULL,
    ClockOut datetime NULL,
    TotalHours decimal(18,4) NULL,
    PayrollPaymentID int NULL,
    SalaryValue decimal(18,2) NULL
)
GO

CREATE TABLE ExtenedGpRuleItems (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GroupID int NOT NULL,
    Name nvarchar(100) NOT NULL,
    Valid bit NOT NULL,
    Expireable bit NOT NULL,
    ExpireDate datetime NOT NULL,
    [Limit] decimal(18,4) NOT NULL
)
GO

CREATE TABLE EmployeeComissions (
    EmployeeComissionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmployeeID int NULL,
    ExpenseTypeID int NULL,
    Status int NOT NULL,
    Factor decimal(18,4) NOT NULL,
    FactorType int NOT NULL,
    ItemID int NULL,
    FromTime datetime NULL,
    ToTime datetime NULL,
    TimeDateRange int NULL,
    Type int NOT NULL,
    PaymentOptionID int NULL
)
GO

CREATE TABLE GlobalComissionEmployees (
    EmployeeComissionID int NOT NULL,
    EmployeeID int NOT NULL
)
GO

CREATE TABLE SecuirtyObjects (
    ObjectCode nvarchar(100) NOT NULL PRIMARY KEY,
    ObjectName nvarchar(100) NOT NULL
)
GO

CREATE TABLE SecuirtyRoles (
    RoleID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Active bit NOT NULL,
    RoleName nvarchar(100) NOT NULL,
    RoleType int NOT NULL,
    ObjectID nvarchar(100) NULL
)
GO

CREATE TABLE SecuirtyRoleAttributes (
    AttributeID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RoleID int NOT NULL,
    ObjectCode nvarchar(100) NULL,
    Action int NOT NULL DEFAULT 0,
    Valid bit NOT NULL DEFAULT 1,
    CheckType int NOT NULL DEFAULT 0,
    LimitValue nvarchar(50) NULL,
    MinValue nvarchar(50) NULL,
    UseLoggedIn bit NOT NULL DEFAULT 0
)
GO

-- The roles given to an object, an employee or a client (the "sor" rows of the role queries).
CREATE TABLE SecuirtyObjectRoles (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    RoleID int NOT NULL,
    ObjectCode nvarchar(100) NULL,
    EmployeeID int NULL,
    ClientID int NULL
)
GO

CREATE TABLE Payrolls (
    PayrollID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Frequently int NOT NULL,
    Name nvarchar(100) NOT NULL,
    Status int NOT NULL
)
GO

CREATE TABLE PayrollItems (
    PayrollItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PayrollID int NOT NULL,
    ItemType int NOT NULL,
    AgencyID int NULL,
    Factor decimal(18,4) NOT NULL,
    FactorType int NOT NULL,
    EmployeeID int NULL
)
GO

CREATE TABLE PayRollEmployees (
    PayRollEmployeeID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    EmployeeID int NOT NULL,
    PayrollID int NOT NULL
)
GO

CREATE TABLE PayrollPayments (
    PayrollPaymentID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PayrollID int NOT NULL,
    EmployeeID int NOT NULL,
    PaymentDate datetime NULL DEFAULT GETDATE(),
    OriginalValue decimal(18,2) NOT NULL DEFAULT 0,
    Addition decimal(18,2) NOT NULL DEFAULT 0,
    Deduction decimal(18,2) NOT NULL DEFAULT 0,
    Adjustment decimal(18,2) NOT NULL DEFAULT 0,
    Value decimal(18,2) NOT NULL DEFAULT 0,
    PaymentAccount int NULL,
    CheckID int NULL
)
GO

CREATE TABLE LogActions (
    LogActionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UserID int NULL,
    Tdate datetime NULL,
    Log nvarchar(max) NULL,
    ObjectID int NULL,
    ObjectType int NULL,
    Action int NULL,
    IPAddress nvarchar(50) NULL,
    MachineName nvarchar(100) NULL,
    CaseID int NULL,
    CompanyID int NULL
)
GO

CREATE TABLE ActionTypes (
    EnumValue int NOT NULL PRIMARY KEY,
    DisplayName nvarchar(50) NOT NULL
)
GO

-- ===================================================================== catalog

CREATE TABLE categories (
    ID int NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Code nvarchar(50) NOT NULL,
    CategoryStatus int NOT NULL,
    Type int NOT NULL,
    SortOrder int NOT NULL
)
GO

CREATE TABLE LineItems (
    ID int NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Code nvarchar(50) NULL,
    Description nvarchar(500) NULL,
    Type int NOT NULL DEFAULT 0,
    CategoryID int NULL,
    Active int NOT NULL DEFAULT 0,
    SortOrder int NOT NULL DEFAULT 0,
    BasePrice decimal(18,2) NOT NULL DEFAULT 0,
    UnitCost decimal(18,2) NOT NULL DEFAULT 0,
    Account nvarchar(50) NULL,
    CostAccountID int NULL,
    UnitMeasureID int NULL,
    DefaultSubItemID int NULL,
    ReorderQty int NULL,
    CreatorID int NULL,
    MarketingText nvarchar(500) NULL,
    MarketingNotes nvarchar(500) NULL,
    ListID nvarchar(50) NULL
)
GO

CREATE TABLE SubItems (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LineItemID int NOT NULL,
    name nvarchar(100) NOT NULL,
    Description nvarchar(500) NOT NULL,
    Price decimal(18,2) NOT NULL,
    Account nvarchar(50) NOT NULL,
    MarketingText nvarchar(500) NOT NULL,
    MarketingNotes nvarchar(500) NOT NULL,
    IsAvaliableOnline bit NOT NULL,
    SortOrder int NOT NULL,
    SyncStatus int NOT NULL DEFAULT 0,
    SyncDate datetime NULL,
    UnitMeasureID int NULL
)
GO

CREATE TABLE LineItemsSubItems (
    LineItemID int NOT NULL,
    SubItemID int NOT NULL
)
GO

CREATE TABLE LineItemsRelations (
    ParentLineItemID int NOT NULL,
    ChildLineItemID int NOT NULL
)
GO

CREATE TABLE Stations (
    StationID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StationName nvarchar(100) NOT NULL,
    PrinterPath nvarchar(255) NOT NULL,
    Type int NOT NULL,
    Status int NOT NULL DEFAULT 0,
    CreateDate datetime NULL DEFAULT GETDATE(),
    CreatedBy int NULL,
    Description nvarchar(255) NULL,
    ExtrFeedLines int NULL,
    CutCodesList nvarchar(500) NOT NULL,
    OpenDrawerCodesList nvarchar(500) NOT NULL,
    HeaderFontCodeList nvarchar(500) NOT NULL,
    ItemsFontCodeList nvarchar(500) NOT NULL,
    CommentFontCodeList nvarchar(500) NOT NULL,
    ResetFontCodeList nvarchar(500) NOT NULL,
    TicketFontCodeList nvarchar(500) NOT NULL,
    CCFontCodeList nvarchar(500) NOT NULL,
    CCHeaderFontCodeList nvarchar(500) NOT NULL,
    LineWidth int NULL,
    FontSize int NULL,
    FontName nvarchar(100) NULL
)
GO

CREATE TABLE LineItemsStations (
    StationItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LineItemID int NOT NULL,
    StationID int NOT NULL
)
GO

CREATE TABLE LineItemUnitMeasures (
    LineItemUnitMeasureID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LineItemID int NOT NULL,
    UnitMeasureID int NOT NULL
)
GO

CREATE TABLE LineItemsReciept (
    LineItemRecieptID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ParentLineItemID int NOT NULL,
    LineItemID int NOT NULL,
    Qty decimal(18,4) NOT NULL,
    UnitMeasureID int NOT NULL
)
GO

CREATE TABLE SubItemsReciept (
    SubItemRecieptID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ParentSubItemID int NOT NULL,
    LineItemID int NOT NULL,
    Qty decimal(18,4) NOT NULL,
    UnitMeasureID int NOT NULL
)
GO

CREATE TABLE UnitsMeasure (
    MeasureID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL,
    Unit int NULL,
    BaseUnitCount decimal(18,4) NOT NULL DEFAULT 1,
    Status int NOT NULL DEFAULT 0,
    DefaultMeasure bit NOT NULL DEFAULT 0,
    UnitMeasureTypeID int NULL
)
GO

CREATE TABLE UnitMeasureType (
    UnitMeasureTypeID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL
)
GO

CREATE TABLE UnitMeasureGroup (
    UnitMeasureGroupID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(50) NOT NULL,
    UnitMeasureTypeID int NULL
)
GO

CREATE TABLE relUnitMeasureGroup (
    UnitMeasureGroupID int NOT NULL,
    UnitMeasureID int NULL,
    LineItemID int NULL,
    CategoryID int NULL
)
GO

CREATE TABLE GuestComments (
    GuestCommentID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Type int NULL,
    Status int NULL,
    Title nvarchar(100) NULL,
    SortOrder int NOT NULL DEFAULT 0
)
GO

CREATE TABLE GuestCommentOption (
    GuestCommentOptionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Title nvarchar(100) NULL,
    GuestCommentID int NULL
)
GO

-- GuestCommentOption.cs saves to GuestCommentOption and GuestCommentOptions.cs reads "GuestCommentOptions".
CREATE VIEW GuestCommentOptions AS
SELECT GuestCommentOptionID, Title, GuestCommentID FROM GuestCommentOption
GO

-- ===================================================================== pricing

CREATE TABLE PriceLists (
    PriceListID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Status int NOT NULL,
    AssignedTo int NOT NULL,
    Priority int NOT NULL,
    AutoSelect bit NOT NULL
)
GO

CREATE TABLE PriceListItems (
    PriceListItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PriceListID int NOT NULL,
    ItemID int NOT NULL,
    PriceFactor decimal(18,2) NOT NULL DEFAULT 0,
    MinQuantity int NULL,
    CalculationType int NOT NULL DEFAULT 2
)
GO

CREATE TABLE PriceListMinCharges (
    MinChargeID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    PriceListID int NOT NULL,
    TableType int NOT NULL,
    CalcType int NOT NULL,
    MinCharge decimal(18,2) NOT NULL DEFAULT 0,
    MaxCharge decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE ClientPriceLists (
    PriceListID int NOT NULL,
    ClientID int NOT NULL
)
GO

CREATE TABLE ObjectsScedule (
    ObjectID int NOT NULL,
    ObjectType int NOT NULL,
    AvaDate datetime NULL,
    ExpDate datetime NULL,
    StartTime datetime NULL,
    EndTime datetime NULL,
    WeekDays nvarchar(50) NULL,
    ObjectScdID int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

-- ===================================================================== clients and contacts

CREATE TABLE Clients (
    ID int NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    QBName nvarchar(100) NULL,
    Active bit NOT NULL,
    OfficialName nvarchar(100) NULL,
    Type int NOT NULL,
    SyncStatus int NOT NULL DEFAULT 0
)
GO

CREATE TABLE ClientUser (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ClientID int NOT NULL,
    Name nvarchar(100) NULL,
    Email nvarchar(100) NULL,
    Phone nvarchar(50) NULL,
    Fax nvarchar(50) NULL,
    EmailMe bit NOT NULL DEFAULT 0,
    CoverFax bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE ClientLineItems (
    ClientLineItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ClientID int NOT NULL,
    LineItemID int NOT NULL,
    SubItemID int NULL,
    Price decimal(18,2) NULL
)
GO

CREATE TABLE addressBook (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ItemID int NOT NULL,
    ItemType int NOT NULL,
    type int NOT NULL,
    FirstName nvarchar(100) NULL,
    MiddleName nvarchar(100) NULL,
    LastName nvarchar(100) NULL,
    CompanyName nvarchar(100) NULL,
    Attn nvarchar(100) NULL,
    Addr1 nvarchar(200) NULL,
    Addr2 nvarchar(200) NULL,
    Addr3 nvarchar(200) NULL,
    Addr4 nvarchar(200) NULL,
    Addr5 nvarchar(200) NULL,
    city nvarchar(100) NULL,
    State nvarchar(50) NULL,
    ZipCode nvarchar(20) NULL,
    Country nvarchar(100) NULL,
    Phone nvarchar(50) NULL,
    Fax nvarchar(50) NULL,
    Email nvarchar(100) NULL,
    Nationality nvarchar(50) NULL,
    Gender int NULL,
    BirthDate datetime NULL,
    Notes nvarchar(max) NULL
)
GO

CREATE TABLE ZipCodes (
    State nvarchar(50) NOT NULL,
    ZipCode int NOT NULL PRIMARY KEY,
    City nvarchar(100) NOT NULL
)
GO

CREATE TABLE CC (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ClientID int NULL,
    CCno nvarchar(100) NULL,
    Last4Digits nvarchar(4) NULL,
    ExpDate datetime NULL,
    Type int NOT NULL DEFAULT 0,
    CardHolderName nvarchar(100) NULL,
    DefaultCard bit NOT NULL DEFAULT 0,
    Track1 nvarchar(200) NULL,
    Track2 nvarchar(200) NULL,
    ValidCode nvarchar(10) NULL,
    LastModified datetime NULL DEFAULT GETDATE()
)
GO

-- ===================================================================== tables, orders and their lines

CREATE TABLE TableTypes (
    EnumValue int NOT NULL PRIMARY KEY,
    DisplayName nvarchar(50) NULL
)
GO

CREATE TABLE Tables (
    TableID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ColumnIndex int NOT NULL,
    RowIndex int NOT NULL,
    TableType int NOT NULL,
    TableName nvarchar(100) NOT NULL,
    CreateDate datetime NOT NULL,
    CreatedBy int NOT NULL,
    Status int NOT NULL,
    PreferedPriceListID int NULL,
    CompanyID int NOT NULL
)
GO

CREATE TABLE Cases (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CompanyID int NULL,
    TableID int NULL,
    ClientID int NOT NULL DEFAULT 0,
    ClientContactID int NULL,
    PriceListID int NULL,
    GuestCount int NOT NULL DEFAULT 0,
    Status int NOT NULL DEFAULT 0,
    Source int NOT NULL DEFAULT 3,
    OpenDate datetime NULL DEFAULT GETDATE(),
    TimeIn datetime NULL,
    CloseDate datetime NULL,
    DueDate datetime NULL,
    CreatorID int NOT NULL DEFAULT 0,
    LockedByID int NULL,
    PersonName nvarchar(100) NULL,
    PersonReference nvarchar(100) NULL,
    CancelReason nvarchar(255) NULL,
    Mailto int NOT NULL DEFAULT 0,
    Paid bit NOT NULL DEFAULT 0,
    Exported bit NOT NULL DEFAULT 0,
    ArchiveID int NULL,
    ArchiveDate datetime NULL
)
GO

CREATE VIEW CurrentCases AS
SELECT * FROM Cases WHERE ArchiveID IS NULL
GO

CREATE TABLE CasesUsers (
    CaseID int NOT NULL,
    UserID int NOT NULL,
    UserName nvarchar(100) NULL,
    MainUser bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE CaseItems (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID int NOT NULL,
    ParentID int NULL,
    LineItemID int NOT NULL,
    SubItemID int NULL,
    Qty decimal(18,4) NOT NULL DEFAULT 1,
    Price decimal(18,2) NOT NULL DEFAULT 0,
    DisplayName nvarchar(200) NULL,
    LineItemDesc nvarchar(500) NULL,
    SubItemDesc nvarchar(500) NULL,
    ExtraDesc nvarchar(500) NULL,
    ItemStatus int NOT NULL DEFAULT 0,
    BillCode nvarchar(50) NULL,
    Billed bit NOT NULL DEFAULT 0,
    GuestNumber int NOT NULL DEFAULT 0,
    SortOrder int NOT NULL DEFAULT 0,
    WareHouseID int NULL,
    AddDate datetime NULL DEFAULT GETDATE(),
    CreatorID int NULL
)
GO

CREATE VIEW CurrentCaseItems AS
SELECT * FROM CaseItems
GO

CREATE TABLE CasesExpenseTypes (
    CaseExpenseTypeID int NOT NULL PRIMARY KEY,
    Title nvarchar(100) NOT NULL,
    ItemType int NOT NULL DEFAULT 0,
    ExpenseCalcType int NOT NULL DEFAULT 0,
    ExpenseCalcFrom int NOT NULL DEFAULT 0,
    Factor decimal(18,4) NOT NULL DEFAULT 0,
    TableTypes int NOT NULL DEFAULT -1,
    TaxAgencyID int NULL,
    SortOrder int NOT NULL DEFAULT 0,
    Status int NOT NULL DEFAULT 0
)
GO

CREATE TABLE TableCaseExpenseTypes (
    TableCaseExpenseTypeID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseExpenseTypeID int NOT NULL,
    TableID int NOT NULL,
    Factor decimal(18,4) NULL
)
GO

CREATE TABLE CasesExpenses (
    CaseExpenseID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseExpenseTypeID int NOT NULL,
    CaseID int NOT NULL,
    InvoiceID int NULL,
    ItemType int NOT NULL DEFAULT 0,
    Value decimal(18,2) NOT NULL DEFAULT 0,
    ExpenseCalcType int NOT NULL DEFAULT 0,
    Factor decimal(18,4) NOT NULL DEFAULT 0,
    AutoCalc bit NOT NULL DEFAULT 1,
    TaxAgencyID int NULL
)
GO

CREATE VIEW CurrentCasesExpenses AS
SELECT * FROM CasesExpenses
GO

CREATE TABLE CaseCommissions (
    CaseCommissionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID int NOT NULL,
    EmployeeID int NOT NULL,
    EmployeeCommissionID int NULL,
    Value decimal(18,2) NOT NULL DEFAULT 0,
    PayrollPaymentID int NULL
)
GO

CREATE TABLE CaseNotes (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID int NOT NULL,
    Note nvarchar(max) NULL,
    Tdate datetime NULL DEFAULT GETDATE(),
    UserID int NOT NULL
)
GO

CREATE TABLE CaseGuestComment (
    CaseGuestCommentID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID int NOT NULL,
    GuestCommentID int NULL
)
GO

CREATE TABLE CanceledObjects (
    CanceledObjectID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseItemID int NULL,
    CaseID int NULL,
    Description nvarchar(500) NULL,
    CancelReasonID int NOT NULL,
    InvoiceID int NULL,
    EmployeeID int NULL,
    CanceleationTime datetime NULL,
    MachineName nvarchar(100) NULL
)
GO

CREATE TABLE CancelationReasons (
    CancelReasonID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReasonName nvarchar(100) NOT NULL,
    Description nvarchar(500) NOT NULL
)
GO

-- ===================================================================== invoices and payments

CREATE TABLE Bills (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Code nvarchar(50) NULL,
    CaseID int NOT NULL,
    InvDate datetime NULL DEFAULT GETDATE(),
    UserID int NULL,
    Exported bit NOT NULL DEFAULT 0,
    TxnID nvarchar(50) NULL,
    SyncStatus int NOT NULL DEFAULT 0,
    SyncDate datetime NULL
)
GO

CREATE TABLE PaymentOptions (
    PaymentOptionID int NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Code nvarchar(50) NULL,
    Comment nvarchar(255) NULL,
    UseGateway bit NOT NULL,
    Status int NOT NULL,
    PaymentType int NOT NULL
)
GO

CREATE TABLE GiftCards (
    GiftCardID int NOT NULL PRIMARY KEY,
    Code nvarchar(50) NOT NULL,
    CardName nvarchar(100) NULL,
    PhoneNumber nvarchar(50) NULL,
    OpenBalance decimal(18,2) NOT NULL,
    MaxUsageDaily decimal(18,2) NOT NULL,
    MaxUsageWeekly decimal(18,2) NOT NULL,
    MaxUsageMonthly decimal(18,2) NOT NULL,
    MaxUsageYearly decimal(18,2) NOT NULL,
    MinSubTotal decimal(18,2) NOT NULL,
    ExpireDate datetime NOT NULL
)
GO

CREATE TABLE Reservations (
    ReservationID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ClientID int NOT NULL,
    Name nvarchar(100) NULL,
    Phone nvarchar(50) NULL,
    PplCount int NOT NULL,
    Comment nvarchar(500) NULL,
    Deposit decimal(18,2) NOT NULL,
    ReservationTime datetime NOT NULL,
    Hour nvarchar(20) NULL,
    CompanyID int NOT NULL
)
GO

CREATE TABLE CasePayments (
    CasePaymentID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CaseID int NOT NULL,
    ParentID int NULL,
    InvoiceID int NULL,
    PaymentOptionID int NOT NULL,
    PaymentType int NOT NULL DEFAULT 0,
    PaymentAccountID int NULL,
    Amount decimal(18,2) NOT NULL DEFAULT 0,
    Status int NOT NULL DEFAULT 0,
    CCardID int NULL,
    ePaymentID int NULL,
    PaymentDate datetime NULL DEFAULT GETDATE(),
    CreatorID int NULL,
    TxnID nvarchar(50) NULL,
    SyncStatus int NOT NULL DEFAULT 0,
    SyncDate datetime NULL
)
GO

CREATE TABLE CCProccessingLog (
    ID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CasePaymentID int NULL,
    TransactionID nvarchar(50) NULL,
    TransactionDate datetime NULL DEFAULT GETDATE(),
    CaseID int NULL,
    Amount decimal(18,2) NOT NULL DEFAULT 0,
    ActualAmount decimal(18,2) NOT NULL DEFAULT 0,
    MachineIDentity nvarchar(100) NULL,
    Type int NOT NULL DEFAULT 0,
    CardID int NULL,
    ResponseCode nvarchar(20) NULL,
    ResponseMsg nvarchar(500) NULL,
    Status int NOT NULL DEFAULT 0,
    AuthValue nvarchar(50) NULL,
    RefTxnID nvarchar(50) NULL,
    ServiceDesc nvarchar(500) NULL,
    Requesting nvarchar(max) NULL,
    APIType int NOT NULL DEFAULT 0
)
GO

CREATE TABLE CreditCardBatchs (
    BarchID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    StartDate datetime NOT NULL,
    SettlementTime datetime NOT NULL,
    Amount decimal(18,2) NOT NULL,
    TipsAmount decimal(18,2) NOT NULL
)
GO

CREATE TABLE FinancialSettings (
    FinancialSettingID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    DisplayName nvarchar(100) NULL,
    ApplyTo int NOT NULL DEFAULT 0,
    ValueType int NOT NULL DEFAULT 0,
    Value decimal(18,4) NOT NULL DEFAULT 0,
    ItemType int NOT NULL DEFAULT 0,
    SourceValueItemType int NOT NULL DEFAULT 0,
    TaxCode nvarchar(50) NULL,
    TaxAgencyID int NULL,
    SortOrder int NOT NULL DEFAULT 0
)
GO

-- ===================================================================== inventory and vendors

CREATE TABLE Warehouses (
    WareHouseID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    Status int NOT NULL,
    Code nvarchar(50) NOT NULL,
    DefaultWareHouse bit NOT NULL,
    CreateDate datetime NOT NULL,
    CreateByID int NOT NULL
)
GO

CREATE TABLE Vendors (
    VendorID int NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    OpenBalance decimal(18,2) NOT NULL,
    CreateDate datetime NOT NULL,
    CreatedBy int NOT NULL,
    Status int NOT NULL,
    Type tinyint NOT NULL
)
GO

CREATE TABLE Terms (
    TermID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL,
    TermType int NOT NULL DEFAULT 0,
    IsDefault bit NOT NULL DEFAULT 0,
    SyncDate datetime NULL
)
GO

CREATE TABLE VendorBills (
    BillID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    VendorID int NOT NULL,
    WareHouseID int NULL,
    BillDate datetime NULL DEFAULT GETDATE(),
    DueDate datetime NULL,
    TermsID int NULL,
    Memo nvarchar(500) NULL,
    PaymentStatus int NOT NULL DEFAULT 0,
    TxnID nvarchar(50) NULL,
    SyncStatus int NOT NULL DEFAULT 0,
    SyncDate datetime NULL,
    CreateBy int NULL
)
GO

CREATE TABLE VendorBillItems (
    BillItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BillID int NULL,
    LineItemID int NULL,
    Qty decimal(18,4) NULL,
    UnitCost decimal(18,2) NULL,
    UnitMeasureID int NULL,
    WareHouseID int NULL,
    CreateDate datetime NULL,
    CreateByID int NULL,
    Amount decimal(18,2) NULL,
    Status int NULL,
    Description nvarchar(500) NULL,
    InventoryTransferID int NULL
)
GO

CREATE TABLE VendorBillsPayments (
    BillPaymentID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BillID int NOT NULL,
    CheckID int NULL,
    AppliedAmount decimal(18,2) NOT NULL DEFAULT 0,
    ExtraAmount decimal(18,2) NOT NULL DEFAULT 0,
    CreateDate datetime NULL DEFAULT GETDATE()
)
GO

CREATE TABLE BillsExpenseTypes (
    BillExpenseTypeID int NOT NULL PRIMARY KEY,
    TaxAgencyID int NULL,
    Factor decimal(18,4) NOT NULL,
    ExpenseCalcType int NOT NULL,
    ExpenseCalcFrom int NOT NULL,
    ItemType int NOT NULL,
    Title nvarchar(100) NOT NULL,
    SortOrder int NOT NULL,
    TableTypes int NOT NULL
)
GO

CREATE TABLE BillsExpenses (
    BillExpenseID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    BillExpenseTypeID int NOT NULL,
    BillID int NOT NULL,
    ItemType int NOT NULL,
    Value decimal(18,2) NOT NULL,
    ExpenseCalcType int NOT NULL,
    Factor decimal(18,4) NOT NULL,
    AutoCalc bit NOT NULL,
    TaxAgencyID int NULL
)
GO

CREATE TABLE LineItemTransactions (
    LineItemTransactionID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    WarehouseID int NOT NULL,
    ImportQty int NOT NULL,
    ExportQty int NOT NULL,
    BillItemID int NULL,
    CaseItemID int NULL,
    LineItemID int NOT NULL,
    UnitMeasureID int NOT NULL
)
GO

CREATE TABLE InventoryAdjustment (
    InventoryAdjEntryID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    LineItemID int NULL,
    Qty int NULL,
    WareHouseID int NULL,
    CreateDate datetime NULL,
    CreateByID int NULL,
    Description nvarchar(500) NULL,
    InventoryTransferID int NULL
)
GO

CREATE TABLE InventoryTransfers (
    InventoryTransferID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    CreateByID int NOT NULL,
    CreateDate datetime NOT NULL
)
GO

-- ===================================================================== messages, reminders, templates

CREATE TABLE Messages (
    MessageID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    FromID int NULL,
    Subject nvarchar(255) NULL,
    MessageContent nvarchar(max) NULL,
    MessageDate datetime NULL DEFAULT GETDATE(),
    IsReply bit NOT NULL DEFAULT 0,
    IsForwered bit NOT NULL DEFAULT 0,
    IsDeleted bit NULL DEFAULT 0
)
GO

CREATE TABLE MessageReciepents (
    MessageReciepentID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    MessageID int NOT NULL,
    EmployeeID int NOT NULL,
    Type int NOT NULL DEFAULT 0,
    IsRead bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE Notifications (
    NotficationID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    IsHtml bit NOT NULL,
    EmployeeID int NULL,
    TemplateID int NULL,
    Subject nvarchar(255) NOT NULL,
    SenderEmail nvarchar(100) NOT NULL,
    Action int NOT NULL,
    ObjectCode nvarchar(100) NOT NULL
)
GO

CREATE TABLE Templates (
    TemplateID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    TemplateName nvarchar(100) NOT NULL,
    Type int NOT NULL,
    MessageContent nvarchar(max) NOT NULL
)
GO

CREATE TABLE Reminders (
    ReminderID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReminderName nvarchar(100) NOT NULL,
    Frequently int NOT NULL,
    Status int NOT NULL,
    CreateDate datetime NULL,
    CreateBy int NOT NULL,
    Type int NOT NULL,
    Description nvarchar(500) NULL,
    StartDate datetime NOT NULL
)
GO

CREATE TABLE ReminderEmployees (
    ReminderID int NOT NULL,
    EmployeeID int NOT NULL,
    ReminderEmployeeID int IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO

CREATE TABLE ReminderSheet (
    ReminderItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ReminderID int NOT NULL,
    DueDate datetime NOT NULL,
    Action int NOT NULL,
    Description nvarchar(500) NULL
)
GO

CREATE TABLE TaskGroups (
    GroupID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GroupName nvarchar(100) NOT NULL,
    ParentID int NULL,
    Status int NOT NULL DEFAULT 0
)
GO

CREATE TABLE Tasks (
    TaskID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    GroupID int NOT NULL,
    TaskName nvarchar(100) NOT NULL,
    Description nvarchar(500) NULL,
    Status int NOT NULL DEFAULT 0,
    Priorety int NOT NULL DEFAULT 0,
    AssignedTo int NULL
)
GO

CREATE TABLE ReminderCreationLog (
    ReminderID int NOT NULL,
    Year int NOT NULL
)
GO

-- ===================================================================== reports, user fields, images

CREATE TABLE Reports (
    ReportID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ParentID int NULL,
    ReportTitle nvarchar(255) NULL,
    Type int NULL,
    Status int NOT NULL,
    SQL nvarchar(max) NULL,
    TotalSQL nvarchar(max) NULL,
    ExtendedProperites nvarchar(max) NULL,
    TotalExtendedProperites nvarchar(max) NULL,
    GroupByClause nvarchar(max) NULL,
    OrderByClause nvarchar(max) NULL,
    DateField nvarchar(100) NULL,
    GroupType int NULL,
    IsChartAvaliable bit NULL,
    IsGridAvaliable bit NULL,
    IsDateGrouped bit NULL,
    ShowDelete bit NULL,
    CustomField1 nvarchar(255) NULL,
    CustomField2 nvarchar(255) NULL,
    CustomField3 nvarchar(255) NULL,
    SortOrder int NOT NULL DEFAULT 0
)
GO

CREATE TABLE ReportViews (
    ReportViewID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    Name nvarchar(100) NOT NULL
)
GO

CREATE TABLE ReportViewChildrens (
    ReportViewID int NOT NULL,
    ReportID int NOT NULL
)
GO

CREATE TABLE UDF (
    UDFID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    ObjectCode nvarchar(100) NOT NULL,
    AttributeType int NOT NULL,
    Title nvarchar(100) NOT NULL,
    SortOrder int NOT NULL,
    DefaultValue nvarchar(255) NULL
)
GO

CREATE TABLE UDFItems (
    UDfItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    UDFID int NOT NULL,
    ObjectID int NOT NULL,
    ObjectCode nvarchar(100) NOT NULL,
    Value nvarchar(max) NULL
)
GO

CREATE TABLE Images (
    ObjectID int NOT NULL,
    ObjectType int NOT NULL,
    Image varbinary(max) NULL,
    PRIMARY KEY (ObjectID, ObjectType)
)
GO

-- ===================================================================== settings, cache, QuickBooks

-- One row of general settings (mail host, QuickBooks company file).
CREATE TABLE Pref (
    MailHost nvarchar(255) NULL,
    CompanyFilePath nvarchar(500) NULL
)
GO

-- Named values per company, for PrefItem.getValue/saveValue.
CREATE TABLE PrefItems (
    CompanyID int NOT NULL,
    ItemName nvarchar(100) NOT NULL,
    ItemValue nvarchar(max) NULL,
    PRIMARY KEY (CompanyID, ItemName)
)
GO

CREATE TABLE CacheItems (
    CompanyID int NOT NULL,
    EnumValue int NOT NULL,
    Version varbinary(8) NULL
)
GO

CREATE TABLE SynItems (
    SynItemID int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    InvCode nvarchar(50) NULL,
    TxnID nvarchar(50) NULL,
    Action int NOT NULL DEFAULT 0,
    Synced bit NOT NULL DEFAULT 0,
    SyncDate datetime NULL
)
GO

-- ===================================================================== functions

CREATE FUNCTION dbo.DateOnly (@Date datetime)
RETURNS datetime
AS
BEGIN
    RETURN (SELECT CAST(CAST(@Date AS date) AS datetime))
END
GO

CREATE FUNCTION dbo.getdefaultunitmeasureID ()
RETURNS int
AS
BEGIN
    RETURN (SELECT TOP 1 MeasureID FROM UnitsMeasure WHERE DefaultMeasure = 1 AND Status = 0 ORDER BY MeasureID)
END
GO

-- Stock on hand of a line item: bought and transferred in, plus adjustments, less the sold order
-- lines. A warehouse of 0 counts every warehouse.
CREATE FUNCTION dbo.GetItemInventoryCount (@ItemID int, @WareHouseID int)
RETURNS int
AS
BEGIN
    RETURN (SELECT
        ISNULL((SELECT SUM(ImportQty - ExportQty) FROM LineItemTransactions
                WHERE LineItemID = @ItemID AND (@WareHouseID = 0 OR WarehouseID = @WareHouseID)), 0)
      + ISNULL((SELECT SUM(Qty) FROM InventoryAdjustment
                WHERE LineItemID = @ItemID AND (@WareHouseID = 0 OR WareHouseID = @WareHouseID)), 0)
      - ISNULL((SELECT CAST(SUM(Qty) AS int) FROM CaseItems
                WHERE LineItemID = @ItemID AND ItemStatus = 0 AND (@WareHouseID = 0 OR WareHouseID = @WareHouseID)), 0))
END
GO

-- Balance now: opening balance plus debits less credits of every transaction line.
CREATE FUNCTION dbo.fnGetAccountActualBalance (@AccountID int)
RETURNS decimal(18,2)
AS
BEGIN
    RETURN (SELECT ISNULL(A.OpenBalance, 0)
        + ISNULL((SELECT SUM(T.Debit - T.Credit) FROM Txns T WHERE T.AccountID = @AccountID), 0)
        FROM Accounts A WHERE A.AccountID = @AccountID)
END
GO

-- Balance as of the last day close (Arc_Update_Acc_Balances).
CREATE FUNCTION dbo.GetAccountBalanceFunc (@AccountID int)
RETURNS decimal(18,2)
AS
BEGIN
    RETURN (SELECT Balance FROM Accounts WHERE AccountID = @AccountID)
END
GO

-- ===================================================================== report views

-- The lines sold (held ones too; not inactive, voided or a check's total lines, ItemStatus 1, 3, 5), dated by
-- their day close's business date, or by their check's open date while the day is open.
CREATE VIEW SalesItems AS
SELECT CI.LineItemID AS ID, CI.CreatorID AS EmployeeID, LI.CategoryID,
       CAST(CI.Qty AS int) AS QTY, CAST(CI.Qty * CI.Price AS decimal(18,2)) AS Amount,
       DATEPART(hour, CI.AddDate) AS OrderHour, C.ArchiveID, ISNULL(A.BusinessDate, C.OpenDate) AS ArchiveDate, C.CompanyID
FROM CaseItems CI
INNER JOIN Cases C ON C.ID = CI.CaseID
INNER JOIN LineItems LI ON LI.ID = CI.LineItemID
LEFT OUTER JOIN Archives A ON A.ArchiveID = C.ArchiveID
WHERE CI.ItemStatus NOT IN (1, 3, 5)
GO

-- Column order is read by position: Name, SalesQty, ImportedQty, OnHandQty, ReorderQty, Description, ID.
CREATE VIEW ItemsBalance AS
SELECT LI.Name,
       ISNULL((SELECT CAST(SUM(CI.Qty) AS int) FROM CaseItems CI WHERE CI.LineItemID = LI.ID AND CI.ItemStatus = 0), 0) AS SalesQty,
       ISNULL((SELECT SUM(T.ImportQty) FROM LineItemTransactions T WHERE T.LineItemID = LI.ID), 0) AS ImportedQty,
       dbo.GetItemInventoryCount(LI.ID, 0) AS OnHandQty,
       ISNULL(LI.ReorderQty, 0) AS ReorderQty,
       LI.Description,
       LI.ID
FROM LineItems LI
WHERE LI.Type = 2
GO

-- One row per inventory item and warehouse, after one row per item for all warehouses (WareHouseID 0).
CREATE VIEW InventorySummary AS
SELECT LI.ID, 0 AS WareHouseID, dbo.GetItemInventoryCount(LI.ID, 0) AS Value
FROM LineItems LI WHERE LI.Type = 2
UNION ALL
SELECT LI.ID, W.WareHouseID, dbo.GetItemInventoryCount(LI.ID, W.WareHouseID) AS Value
FROM LineItems LI CROSS JOIN Warehouses W WHERE LI.Type = 2
GO

CREATE VIEW WareHouseItemBalance AS
SELECT LI.Name, dbo.GetItemInventoryCount(LI.ID, W.WareHouseID) AS OnHandQty,
       ISNULL(LI.ReorderQty, 0) AS ReOrderQty, W.WareHouseID, LI.ID
FROM LineItems LI CROSS JOIN Warehouses W
WHERE LI.Type = 2
GO

-- The user-defined values of orders, with the employee who opened the order.
CREATE VIEW CasesUdfs AS
SELECT UI.ObjectID AS CaseID, U.Title, UI.Value, C.CreatorID AS UserID
FROM UDFItems UI
INNER JOIN UDF U ON U.UDFID = UI.UDFID
INNER JOIN Cases C ON C.ID = UI.ObjectID
WHERE U.ObjectCode IN ('JobCase', 'POSOrder')
GO

-- ===================================================================== procedures

-- Ties an object to a company in CompaniesObjects, and an account (type 0) in CompaniesAccounts too: the
-- address book finds the suppliers (vendors, which are accounts) through the first, other contacts through the second.
CREATE PROCEDURE dbo.CreateCompanyLink
    @ObjectID int,
    @CompanyID int,
    @ObjectType int
AS
BEGIN
    IF @ObjectType = 0
    BEGIN
        IF NOT EXISTS (SELECT 1 FROM CompaniesAccounts WHERE CompanyID = @CompanyID AND CompanyAccountID = @ObjectID)
            INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (@CompanyID, @ObjectID)
    END
    IF NOT EXISTS (SELECT 1 FROM CompaniesObjects WHERE CompanyID = @CompanyID AND CompanyObjectID = @ObjectID AND CompanyObjectType = @ObjectType)
        INSERT INTO CompaniesObjects (CompanyID, CompanyObjectID, CompanyObjectType) VALUES (@CompanyID, @ObjectID, @ObjectType)
END
GO

-- Price of one item in a given price list: the list's price for the item (from MinQuantity on),
-- else the sub item's price, else the item's base price.
CREATE PROCEDURE dbo.GetItemPriceByPriceList
    @pricelistid int,
    @ItemID int,
    @Qty int,
    @SubItemID int,
    @ClientID int,
    @Price decimal(18,2) OUTPUT,
    @PriceType nvarchar(50) OUTPUT
AS
BEGIN
    DECLARE @BasePrice decimal(18,2)
    DECLARE @Factor decimal(18,2)
    DECLARE @CalcType int
    SET @Price = NULL
    SET @Factor = NULL
    SELECT @BasePrice = BasePrice FROM LineItems WHERE ID = @ItemID
    IF @SubItemID > 0
        SELECT @BasePrice = Price FROM SubItems WHERE ID = @SubItemID AND Price <> 0
    SELECT TOP 1 @Factor = PriceFactor, @CalcType = CalculationType FROM PriceListItems
        WHERE PriceListID = @pricelistid AND ItemID = @ItemID AND ISNULL(MinQuantity, 0) <= @Qty
        ORDER BY ISNULL(MinQuantity, 0) DESC
    IF @Factor IS NULL
    BEGIN
        SET @Price = ISNULL(@BasePrice, 0)
        SET @PriceType = 'Base'
        RETURN
    END
    SET @PriceType = 'PriceList'
    IF @CalcType = 0
        SET @Price = ISNULL(@BasePrice, 0) + @Factor
    ELSE IF @CalcType = 1
        SET @Price = ISNULL(@BasePrice, 0) - @Factor
    ELSE IF @CalcType = 3
        SET @Price = ISNULL(@BasePrice, 0) * @Factor / 100
    ELSE
        SET @Price = @Factor
END
GO

-- Picks the price list (the client's own list, else an automatic list whose schedule covers the date
-- and time, else the default list) and prices the item in it as GetItemPriceByPriceList does.
CREATE PROCEDURE dbo.GetItemPrice
    @date datetime,
    @time datetime,
    @ItemID int,
    @Qty int,
    @SubItemID int,
    @ClientID int,
    @Price decimal(18,2) OUTPUT,
    @PriceType nvarchar(50) OUTPUT
AS
BEGIN
    DECLARE @PriceListID int
    DECLARE @BasePrice decimal(18,2)
    DECLARE @Factor decimal(18,2)
    DECLARE @CalcType int
    SET @PriceListID = 0
    SET @Factor = NULL
    SELECT TOP 1 @PriceListID = PL.PriceListID FROM PriceLists PL
        INNER JOIN ClientPriceLists CPL ON CPL.PriceListID = PL.PriceListID
        WHERE CPL.ClientID = @ClientID AND PL.Status = 0
        ORDER BY PL.Priority
    IF @PriceListID = 0
        SELECT TOP 1 @PriceListID = PL.PriceListID FROM PriceLists PL
            INNER JOIN ObjectsScedule S ON S.ObjectID = PL.PriceListID AND S.ObjectType = 2
            WHERE PL.Status = 0 AND PL.AutoSelect = 1
              AND (S.AvaDate IS NULL OR CAST(S.AvaDate AS date) <= CAST(@date AS date))
              AND (S.ExpDate IS NULL OR CAST(S.ExpDate AS date) >= CAST(@date AS date))
              AND (S.StartTime IS NULL OR CAST(S.StartTime AS time) <= CAST(@time AS time))
              AND (S.EndTime IS NULL OR CAST(S.EndTime AS time) >= CAST(@time AS time))
            ORDER BY PL.Priority
    IF @PriceListID = 0
        SELECT TOP 1 @PriceListID = PriceListID FROM PriceLists WHERE Status = 0 AND AssignedTo = 0 ORDER BY Priority
    SELECT @BasePrice = BasePrice FROM LineItems WHERE ID = @ItemID
    IF @SubItemID > 0
        SELECT @BasePrice = Price FROM SubItems WHERE ID = @SubItemID AND Price <> 0
    SELECT TOP 1 @Factor = PriceFactor, @CalcType = CalculationType FROM PriceListItems
        WHERE PriceListID = @PriceListID AND ItemID = @ItemID AND ISNULL(MinQuantity, 0) <= @Qty
        ORDER BY ISNULL(MinQuantity, 0) DESC
    IF @Factor IS NULL
    BEGIN
        SET @Price = ISNULL(@BasePrice, 0)
        SET @PriceType = 'Base'
        RETURN
    END
    SET @PriceType = 'PriceList'
    IF @CalcType = 0
        SET @Price = ISNULL(@BasePrice, 0) + @Factor
    ELSE IF @CalcType = 1
        SET @Price = ISNULL(@BasePrice, 0) - @Factor
    ELSE IF @CalcType = 3
        SET @Price = ISNULL(@BasePrice, 0) * @Factor / 100
    ELSE
        SET @Price = @Factor
END
GO

-- A walk-in client from the contact details typed at the till: its ledger account (customer,
-- receivable), the client row, its billing address and the link to the creator's company.
CREATE PROCEDURE dbo.CreateNewClient
    @Phone nvarchar(50),
    @FirstName nvarchar(100),
    @MiddleName nvarchar(100),
    @LastName nvarchar(100),
    @City nvarchar(100),
    @State nvarchar(50),
    @Zip nvarchar(20),
    @Addr1 nvarchar(200),
    @CreateByID int,
    @ClientID int OUTPUT
AS
BEGIN
    DECLARE @Name nvarchar(100)
    DECLARE @CompanyID int
    SET @Name = LTRIM(RTRIM(REPLACE(ISNULL(@FirstName, '') + ' ' + ISNULL(@MiddleName, '') + ' ' + ISNULL(@LastName, ''), '  ', ' ')))
    IF @Name = ''
        SET @Name = ISNULL(@Phone, '')
    INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
        VALUES (@Name, '', 9, 50, 0, 0, 1, GETDATE())
    SET @ClientID = SCOPE_IDENTITY()
    UPDATE Accounts SET AccountNumber = CAST(@ClientID AS nvarchar(20)) + '--CL' WHERE AccountID = @ClientID
    INSERT INTO Clients (ID, Name, QBName, Active, OfficialName, Type)
        VALUES (@ClientID, @Name, @Name, 1, @Name, 0)
    INSERT INTO addressBook (ItemID, ItemType, type, FirstName, MiddleName, LastName, Phone, Addr1, city, State, ZipCode)
        VALUES (@ClientID, 0, 0, @FirstName, @MiddleName, @LastName, @Phone, @Addr1, @City, @State, @Zip)
    SELECT TOP 1 @CompanyID = CompanyID FROM CompaniesAccounts WHERE CompanyAccountID = @CreateByID
    IF @CompanyID IS NOT NULL
        INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (@CompanyID, @ClientID)
END
GO

-- Opens an order on a table and returns its ID in @mxID; the creator is its first user.
CREATE PROCEDURE dbo.CreateNewPOSCase
    @TableID int,
    @PriceListID int,
    @GuestCount int,
    @ClientID int,
    @CompanyID int,
    @mxID int OUTPUT,
    @CreatorID int
AS
BEGIN
    DECLARE @UserName nvarchar(100)
    SELECT @UserName = Name FROM Employees WHERE ID = @CreatorID
    INSERT INTO Cases (CompanyID, TableID, ClientID, PriceListID, GuestCount, Status, Source, OpenDate, TimeIn, CreatorID)
        VALUES (@CompanyID, @TableID, @ClientID, @PriceListID, @GuestCount, 0, 3, GETDATE(), GETDATE(), @CreatorID)
    SET @mxID = SCOPE_IDENTITY()
    INSERT INTO CasesUsers (CaseID, UserID, UserName, MainUser) VALUES (@mxID, @CreatorID, @UserName, 1)
END
GO

-- Day close, first step: the company's open orders take the business date of the archive just saved.
CREATE PROCEDURE dbo.ArchiveCases
    @CompanyID int
AS
BEGIN
    DECLARE @BusinessDate datetime
    SELECT TOP 1 @BusinessDate = BusinessDate FROM Archives WHERE CompanyID = @CompanyID ORDER BY ArchiveID DESC
    UPDATE Cases SET ArchiveDate = @BusinessDate WHERE ArchiveID IS NULL AND CompanyID = @CompanyID
END
GO

-- Day close: stores each of the company's account balances (opening balance plus debits less credits).
CREATE PROCEDURE dbo.Arc_Update_Acc_Balances
    @CompanyID int
AS
BEGIN
    UPDATE Accounts SET Balance = ISNULL(OpenBalance, 0)
        + ISNULL((SELECT SUM(T.Debit - T.Credit) FROM Txns T WHERE T.AccountID = Accounts.AccountID), 0)
    WHERE AccountID IN (SELECT CompanyAccountID FROM CompaniesAccounts WHERE CompanyID = @CompanyID)
END
GO

-- ===================================================================== first rows

-- The first company, and an administrator who logs in with code 1.
INSERT INTO Companies (CompanyID, CompanyName) VALUES (1, 'Main')
-- The one row of settings whose mail host (for the sync's error mail) the accounting settings set.
INSERT INTO Pref (MailHost, CompanyFilePath) VALUES ('', '')
GO

DECLARE @AdminID int
INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES ('Admin', '', 13, 27, 0, 0, 1, GETDATE())
SET @AdminID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@AdminID AS nvarchar(20)) + '-EMP' WHERE AccountID = @AdminID
INSERT INTO Employees (ID, Name, Active, EmployeeType, Code, UserName) VALUES (@AdminID, 'Admin', 1, 3, '1', 'admin')
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @AdminID)
-- Its role: the rights (ActionType value, object code) that the admin screens look for before they
-- show the centres, the role editor and the day close; the role editor grants the rest.
DECLARE @RoleID int
INSERT INTO SecuirtyRoles (Active, RoleName, RoleType) VALUES (1, 'Administrator', 3)
SET @RoleID = SCOPE_IDENTITY()
INSERT INTO SecuirtyObjectRoles (RoleID, EmployeeID) VALUES (@RoleID, @AdminID)
INSERT INTO SecuirtyRoleAttributes (RoleID, Action, ObjectCode, Valid, CheckType) VALUES
    (@RoleID, 11, 'Reporter', 1, 3), (@RoleID, 11, 'ReportCollection', 1, 3), (@RoleID, 11, 'Account', 1, 3),
    (@RoleID, 11, 'EmployeeCollection', 1, 3), (@RoleID, 17, 'EmployeeCollection', 1, 3),
    (@RoleID, 11, 'EmployeeComissionReport', 1, 3), (@RoleID, 11, 'InventoryTransfer', 1, 3),
    (@RoleID, 4, 'InventoryTransfer', 1, 3), (@RoleID, 3, 'Bill', 1, 3), (@RoleID, 11, 'Vendor', 1, 3),
    (@RoleID, 17, 'Table', 1, 3), (@RoleID, 17, 'POSPreferences', 1, 3), (@RoleID, 42, 'Archives', 1, 3)
-- and the rights the order screens and the printers check: lines (add, void), checks (view, open,
-- save, print and hold, settle cash and card, split and merge, discount, comp), charges, reopen,
-- drawer and printer commands, the check's employees, expenses, roles and card transactions.
INSERT INTO SecuirtyRoleAttributes (RoleID, Action, ObjectCode, Valid, CheckType) VALUES
    (@RoleID, 3, 'CaseItem', 1, 3), (@RoleID, 2, 'CaseItem', 1, 3), (@RoleID, 11, 'POSOrder', 1, 3),
    (@RoleID, 3, 'POSOrder', 1, 3), (@RoleID, 17, 'POSOrder', 1, 3), (@RoleID, 12, 'POSOrder', 1, 3),
    (@RoleID, 35, 'POSOrder', 1, 3), (@RoleID, 36, 'POSOrder', 1, 3), (@RoleID, 30, 'POSOrder', 1, 3),
    (@RoleID, 27, 'POSOrder', 1, 3), (@RoleID, 48, 'POSOrder', 1, 3), (@RoleID, 36, 'JobCase', 1, 3),
    (@RoleID, 27, 'CaseExpense', 1, 3), (@RoleID, 28, 'CaseExpense', 1, 3), (@RoleID, 29, 'CaseExpense', 1, 3),
    (@RoleID, 47, 'CaseExpense', 1, 3), (@RoleID, 2, 'Invoice', 1, 3), (@RoleID, 5, 'PrinterFunctions', 1, 3),
    (@RoleID, 4, 'CaseEmployee', 1, 3), (@RoleID, 4, 'Case Employee', 1, 3), (@RoleID, 37, 'CaseEmployee', 1, 3), (@RoleID, 38, 'CaseEmployee', 1, 3),
    (@RoleID, 11, 'Admin', 1, 3), (@RoleID, 42, 'Admin', 1, 3), (@RoleID, 3, 'Expenses', 1, 3),
    (@RoleID, 4, 'Expenses', 1, 3), (@RoleID, 2, 'Expenses', 1, 3), (@RoleID, 17, 'Role', 1, 3),
    (@RoleID, 4, 'EmployeeCollection', 1, 3), (@RoleID, 4, 'InventoryTransfer', 1, 3), (@RoleID, 17, 'Vendor', 1, 3),
    (@RoleID, 2, 'ePaymentLog', 1, 3), (@RoleID, 49, 'ePaymentLog', 1, 3)
GO

-- The payment options a check is settled with, Cash (PaymentType 1) and CreditCard (14), written as
-- PaymentOption.Save writes them: a chart account "<ID>-PayOpt" under the system account its type
-- takes (PettyCash, EnumValue 11; Undeposited Funds, 0), linked to the company.
DECLARE @ParentID int
DECLARE @OptionID int
INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES ('PettyCash', '', 0, 0, 0, 0, 1, GETDATE())
SET @ParentID = SCOPE_IDENTITY()
INSERT INTO DefaultAccounts (AccountID, EnumValue, AccountName, ExpensePayType, ShowSum) VALUES (@ParentID, 11, 'PettyCash', 0, 0)
INSERT INTO Accounts (ParentID, AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES (@ParentID, 'Cash', '', 2, 41, 0, 0, 1, GETDATE())
SET @OptionID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@OptionID AS nvarchar(20)) + '-PayOpt' WHERE AccountID = @OptionID
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @OptionID)
INSERT INTO PaymentOptions (PaymentOptionID, Name, Code, UseGateway, Status, PaymentType) VALUES (@OptionID, 'Cash', '', 0, 0, 1)
INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES ('Undeposited Funds', '', 0, 0, 0, 0, 1, GETDATE())
SET @ParentID = SCOPE_IDENTITY()
INSERT INTO DefaultAccounts (AccountID, EnumValue, AccountName, ExpensePayType, ShowSum) VALUES (@ParentID, 0, 'Undeposited Funds', 0, 0)
INSERT INTO Accounts (ParentID, AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES (@ParentID, 'CreditCard', '', 2, 41, 0, 0, 1, GETDATE())
SET @OptionID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@OptionID AS nvarchar(20)) + '-PayOpt' WHERE AccountID = @OptionID
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @OptionID)
INSERT INTO PaymentOptions (PaymentOptionID, Name, Code, UseGateway, Status, PaymentType) VALUES (@OptionID, 'CreditCard', '', 0, 0, 14)
-- GiftCard (2) under Undeposited Funds too, and TipCard (6), the tip line of a card payment, under
-- the CreditCardTipsIncome system account (EnumValue 4), HiddenToUser (4): no button of its own.
INSERT INTO Accounts (ParentID, AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES (@ParentID, 'GiftCard', '', 2, 41, 0, 0, 1, GETDATE())
SET @OptionID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@OptionID AS nvarchar(20)) + '-PayOpt' WHERE AccountID = @OptionID
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @OptionID)
INSERT INTO PaymentOptions (PaymentOptionID, Name, Code, UseGateway, Status, PaymentType) VALUES (@OptionID, 'GiftCard', '', 0, 0, 2)
INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES ('CreditCardTipsIncome', '', 0, 0, 0, 0, 1, GETDATE())
SET @ParentID = SCOPE_IDENTITY()
INSERT INTO DefaultAccounts (AccountID, EnumValue, AccountName, ExpensePayType, ShowSum) VALUES (@ParentID, 4, 'CreditCardTipsIncome', 0, 0)
INSERT INTO Accounts (ParentID, AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES (@ParentID, 'TipCard', '', 2, 41, 0, 0, 1, GETDATE())
SET @OptionID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@OptionID AS nvarchar(20)) + '-PayOpt' WHERE AccountID = @OptionID
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @OptionID)
INSERT INTO PaymentOptions (PaymentOptionID, Name, Code, UseGateway, Status, PaymentType) VALUES (@OptionID, 'TipCard', '', 0, 4, 6)
-- The card share of a split payment (OtherCreditCard, 0) under CreditCardIncome (3), and a cash tip (TipCash, 5)
-- under CashTips (6), both HiddenToUser too; the report center's totals read them.
INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES ('CreditCardIncome', '', 0, 0, 0, 0, 1, GETDATE())
SET @ParentID = SCOPE_IDENTITY()
INSERT INTO DefaultAccounts (AccountID, EnumValue, AccountName, ExpensePayType, ShowSum) VALUES (@ParentID, 3, 'CreditCardIncome', 0, 0)
INSERT INTO Accounts (ParentID, AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES (@ParentID, 'OtherCreditCard', '', 2, 41, 0, 0, 1, GETDATE())
SET @OptionID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@OptionID AS nvarchar(20)) + '-PayOpt' WHERE AccountID = @OptionID
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @OptionID)
INSERT INTO PaymentOptions (PaymentOptionID, Name, Code, UseGateway, Status, PaymentType) VALUES (@OptionID, 'OtherCreditCard', '', 0, 4, 0)
INSERT INTO Accounts (AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES ('CashTips', '', 0, 0, 0, 0, 1, GETDATE())
SET @ParentID = SCOPE_IDENTITY()
INSERT INTO DefaultAccounts (AccountID, EnumValue, AccountName, ExpensePayType, ShowSum) VALUES (@ParentID, 6, 'CashTips', 0, 0)
INSERT INTO Accounts (ParentID, AccountName, AccountNumber, DocumentType, ChartAccountType, OpenBalance, CreditLimit, Active, CreateDate)
    VALUES (@ParentID, 'TipCash', '', 2, 41, 0, 0, 1, GETDATE())
SET @OptionID = SCOPE_IDENTITY()
UPDATE Accounts SET AccountNumber = CAST(@OptionID AS nvarchar(20)) + '-PayOpt' WHERE AccountID = @OptionID
INSERT INTO CompaniesAccounts (CompanyID, CompanyAccountID) VALUES (1, @OptionID)
INSERT INTO PaymentOptions (PaymentOptionID, Name, Code, UseGateway, Status, PaymentType) VALUES (@OptionID, 'TipCash', '', 0, 4, 5)
GO

-- The field that marks a menu item's lines for the printed check (Station.GetDefaultItem gives it to
-- the station's default item), and the reasons a void offers.
INSERT INTO UDF (ObjectCode, AttributeType, Title, SortOrder) VALUES ('LineItem', 1, 'CheckPrint', 0)
INSERT INTO CancelationReasons (ReasonName, Description) VALUES ('Wrong item', '')
INSERT INTO CancelationReasons (ReasonName, Description) VALUES ('Guest changed mind', '')
-- The kinds of unit that the unit measure editor's From list offers.
INSERT INTO UnitMeasureType (Name) VALUES ('Count'), ('Weight'), ('Volume')
GO

-- Names of the ActionType and TableType values (the user log and the table-type report join them).
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (0, 'Unspesified')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (1, 'Assign')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (2, 'Delete')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (3, 'Add')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (4, 'Edit')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (5, 'Open')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (6, 'Close')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (7, 'Activate')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (8, 'Deactivate')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (9, 'Lock')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (10, 'Unlock')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (11, 'View')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (12, 'Print')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (13, 'Reopen')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (14, 'Sync')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (15, 'ChangeStatus')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (16, 'Load')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (17, 'Save')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (18, 'LogIn')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (19, 'LogOut')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (20, 'UnAssign')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (21, 'Cancel')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (22, 'PrintAndClose')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (23, 'SendEmail')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (24, 'SyncError')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (25, 'SendToStations')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (26, 'Bill')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (27, 'ChangeDiscount')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (28, 'ChangeJobCharges')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (29, 'ChangeTaxes')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (30, 'Split')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (31, 'ApplicationError')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (32, 'ApplicationThreadError')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (33, 'HoldItem')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (34, 'FireItem')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (35, 'CloseCash')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (36, 'CloseCreditCard')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (37, 'EditOtherObjects')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (38, 'ViewOtherObjects')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (39, 'Merge')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (40, 'SwipingCC')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (41, 'ChargeCCManualy')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (50, 'ChargeUsingGiftCard')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (51, 'Export')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (52, 'Action')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (53, 'Error')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (54, 'Eror')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (55, 'Exception')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (56, 'FormError')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (57, 'Interface')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (58, 'SystemError')
INSERT INTO ActionTypes (EnumValue, DisplayName) VALUES (59, 'UIError')
INSERT INTO TableTypes (EnumValue, DisplayName) VALUES (0, 'DinnerInHouse')
INSERT INTO TableTypes (EnumValue, DisplayName) VALUES (1, 'Bar')
INSERT INTO TableTypes (EnumValue, DisplayName) VALUES (2, 'ToGo')
INSERT INTO TableTypes (EnumValue, DisplayName) VALUES (3, 'DinnerOutHouse')
INSERT INTO TableTypes (EnumValue, DisplayName) VALUES (5, 'Delivery')
GO

-- The menu item field that the item editor saves with each item (ItemEditBlock: Force Modifiers).
INSERT INTO UDF (ObjectCode, AttributeType, Title, SortOrder) VALUES ('LineItem', 1, 'ForceModifiers', 0)
GO

-- The button look that the category and item editors' preview saves (ObjectPreview: Back Color,
-- Fore Color, Image, Hide Text).
INSERT INTO UDF (ObjectCode, AttributeType, Title, SortOrder) VALUES ('Category', 0, 'BackColor', 0), ('Category', 0, 'ForeColor', 0),
    ('Category', 0, 'Image', 0), ('Category', 1, 'HideButtonText', 0), ('LineItem', 0, 'BackColor', 0), ('LineItem', 0, 'ForeColor', 0),
    ('LineItem', 0, 'Image', 0), ('LineItem', 1, 'HideButtonText', 0)
GO

-- The stored reports the admin screens ask for by GroupType (CustomReportGroupType) and Type: the
-- daily summary's tickets and sales of the open business day by status (admn 100) and by table type
-- (admn 101), item status (Balance 9; CustomField1/2 filter it), the stock count list
-- (StandardReports 5), the dashboard's sales summary and sales by business day (DateTotals 1, 2),
-- customer balances (General 6), the register of journal entries (Transactions 126), an account's
-- statement (Transactions 14; the account comes as @AccountID, the running Balance is filled in) and the
-- commissions of the open business day that the day's close shows (Reports 123) and the header's Sales Report,
-- the payments of the period or day by method (TransTypes 23; an open check is dated by its opening).
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, SQL) VALUES ('', 'Tickets', 100, 0, 10,
    'Select ''Tickets'', Count(C.ID) From CurrentCases C Where C.Status=@CsStatus Union All Select ''Sales'', Sum(CI.Price*CI.Qty) From CurrentCaseItems CI Inner Join CurrentCases C On C.ID=CI.CaseID Where C.Status=@CsStatus')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, SQL) VALUES ('', 'Tickets by table type', 101, 0, 10,
    'Select ''Tickets'', Count(C.ID) From CurrentCases C Inner Join Tables T On T.TableID=C.TableID Where C.Status=@CsStatus And T.TableType=@TbType Union All Select ''Sales'', Sum(CI.Price*CI.Qty) From CurrentCaseItems CI Inner Join CurrentCases C On C.ID=CI.CaseID Inner Join Tables T On T.TableID=C.TableID Where C.Status=@CsStatus And T.TableType=@TbType')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, CustomField1, CustomField2, SQL) VALUES ('', 'Items status', 9, 0, 12, 'LI.CategoryID', 'W.WareHouseID',
    'Select LI.Name, W.Name Warehouse, dbo.GetItemInventoryCount(LI.ID, W.WareHouseID) Onhand From LineItems LI Cross Join Warehouses W Where LI.Type = 2')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType) VALUES ('', 'Inventory adjustment', 5, 0, 16)
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, SQL) VALUES ('', 'Sales summary', 1, 0, 13,
    'Select Count(C.ID) Tickets, Sum(C.GuestCount) Guests, (Select Sum(CI.Price*CI.Qty) From CaseItems CI Inner Join CurrentCases X On X.ID=CI.CaseID) Sales From CurrentCases C')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, SQL) VALUES ('', 'Sales by day', 2, 0, 13,
    'Select Count(Distinct C.ID) Tickets, Sum(CI.Price*CI.Qty) Sales, A.BusinessDate From Archives A Inner Join Cases C On C.ArchiveID=A.ArchiveID Inner Join CaseItems CI On CI.CaseID=C.ID Group By A.BusinessDate')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, SQL) VALUES ('', 'Customers balance', 6, 0, 14,
    'Select CL.Name Customer, dbo.fnGetAccountActualBalance(CL.ID) Balance From Clients CL')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, DateField, SQL) VALUES ('', 'Register', 126, 0, 7, 'T.TxnDate',
    'Select T.EntryID [#], T.TxnDate, A.AccountName, T.Debit, T.Credit From Txns T Inner Join Accounts A On A.AccountID=T.AccountID')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, DateField, OrderByClause, SQL) VALUES ('', 'Statement', 14, 0, 7, 'T.TxnDate', 'Order By T.TxnID',
    'Select T.EntryID [#], T.TxnDate, E.Memo, T.Debit, T.Credit, Cast(0 As decimal(18,2)) Balance From Txns T Inner Join TxnEntries E On E.EntryID=T.EntryID Where T.AccountID=@AccountID')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, SQL) VALUES ('', 'Commissions', 123, 0, 15,
    'Select E.Name Employee, Sum(CC.Value) Commission From CaseCommissions CC Inner Join Employees E On E.ID=CC.EmployeeID Inner Join CurrentCases C On C.ID=CC.CaseID Group By E.Name')
INSERT INTO Reports (ExtendedProperites, ReportTitle, Type, Status, GroupType, DateField, GroupByClause, SQL) VALUES ('', 'Sales Report', 23, 0, 17, 'ISNULL(C.ArchiveDate, C.OpenDate)', 'Group By PO.Name',
    'Select PO.Name Payment, Count(Distinct CP.CaseID) Tickets, Sum(CP.Amount) Sales From CasePayments CP Inner Join PaymentOptions PO On PO.PaymentOptionID=CP.PaymentOptionID Inner Join Cases C On C.ID=CP.CaseID')
GO
-- The report center offers a report with SQL and no parameter to its grids, as the report editor marks each
-- report it saves, and the sales by day also to its charts.
UPDATE Reports SET IsGridAvaliable = 1 WHERE SQL IS NOT NULL AND SQL NOT LIKE '%@%'
UPDATE Reports SET IsChartAvaliable = 1 WHERE Type = 2 AND GroupType = 13
GO
