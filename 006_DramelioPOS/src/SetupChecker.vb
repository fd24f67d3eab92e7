' Checks whether a POS database holds the minimum setup data and can seed default order charges.
' The constructor runs a batch of count queries and stores each result as a "no…" flag. The
' read-only properties and the shared helpers report from these flags. Install relies on the flags
' already being set, so it only creates the default charges when the charge-type table was empty
' at construction. MachineInstalled does not use the flags: it reads the current machine's
' settings each time it is called.
Imports Dramelio.Inventory
Imports Dramelio.Data.Tools

Public Class SetupChecker

#Region "Fields"

    Private DCon As Data.DataCon
    ''' <summary>
    ''' Each flag is True when the matching count query found no rows. The flags are set only during
    ''' construction and never reset afterwards.
    ''' </summary>
    Dim noBankAccounts As Boolean = False
    Dim noCCMAchine As Boolean = False
    Dim noCharges As Boolean = False
    Dim noDrawers As Boolean = False
    Dim noEmps As Boolean = False
    Dim noItems As Boolean = False
    Dim noRoles As Boolean = False
    Dim noSafeBoxes As Boolean = False
    Dim noStations As Boolean = False
    Dim noTables As Boolean = False
    Dim noVendors As Boolean = False
    Dim noWareHouses As Boolean = False
    ''' <summary>
    ''' Scratch holder reused for every count query, so it only keeps the last result.
    ''' </summary>
    Dim countResult As Object
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Every instance queries the database straight away, so the flags reflect the database state
    ''' at construction time.
    ''' </summary>
    Public Sub New()
        Initilization()
    End Sub
#End Region

#Region "Methods"
    ''' <summary>
    ''' Runs only when no case expense types existed at construction, so defaults are not duplicated
    ''' on a populated table. It saves three percentage types with factor 100: Sub Total, Net Total
    ''' and Discount.
    ''' </summary>
    Private Sub CreateDefault()
        If noCharges Then
            With New Order.Expenses.CaseExpenseType
                .ExpenseCalcFrom = CalculationFromType.SubTotal
                .Title = "Sub Total"
                .TableTypes = Order.Expenses.ApplyTableType.All
                .Factor = 100
                .ExpenseCalcType = CalculationType.Precentage
                .ItemType = Catalog.CaseExpenseItemType.SubTotal
                .Save()
            End With
            With New Order.Expenses.CaseExpenseType
                .Title = "Net Total"
                .ExpenseCalcFrom = CalculationFromType.NetTotal
                .TableTypes = Order.Expenses.ApplyTableType.All
                .Factor = 100
                .ExpenseCalcType = CalculationType.Precentage
                .ItemType = Catalog.CaseExpenseItemType.NetTotal
                ' Net Total gets SortOrder 10000 and Discount gets 999. This places Discount
                ' before Net Total wherever types are ordered by this value. Sub Total keeps the
                ' default value.
                .SortOrder = 10000
                .Save()
            End With
            With New Order.Expenses.CaseExpenseType
                .Title = "Discount"
                .ExpenseCalcFrom = CalculationFromType.NetTotal
                .TableTypes = Order.Expenses.ApplyTableType.All
                .Factor = 100
                .ExpenseCalcType = CalculationType.Precentage
                .ItemType = Catalog.CaseExpenseItemType.Discount
                .SortOrder = 999
                .Save()
            End With

        End If


    End Sub


    ''' <summary>
    ''' Runs one scalar COUNT per setup area, each on a connection string fetched for that query. It
    ''' turns each empty result into the matching flag.
    ''' </summary>
    Private Sub Initilization()
        countResult = DbTools.ExecuteScaller("Select Count(ID) from Employees where ACtive =1", Nothing, Common.Services.GetConnectionString())

        ' A result that is Nothing, DBNull or 0 all count as "nothing installed".
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noEmps = True
        countResult = DbTools.ExecuteScaller("Select Count(RoleID) from SecuirtyRoles ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noRoles = True

        countResult = DbTools.ExecuteScaller("Select Count(TableID) from Tables  ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noTables = True

        countResult = DbTools.ExecuteScaller("Select Count(VendorID) from Vendors  ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noVendors = True

        countResult = DbTools.ExecuteScaller("Select Count(WareHouseID) from Warehouses  ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noWareHouses = True


        countResult = DbTools.ExecuteScaller("Select Count(CaseExpenseTypeID) from CasesExpenseTypes  ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noCharges = True

        ' Concatenating the enum writes its numeric value into the SQL. This counts default
        ' accounts registered for that account type.
        countResult = DbTools.ExecuteScaller("Select Count(AccountID) from DefaultAccounts Where EnumValue=" & Dramelio.Financial.Accounts.DefaultAccountType.BankAccount, Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noBankAccounts = True

        countResult = DbTools.ExecuteScaller("Select Count(AccountID) from DefaultAccounts Where EnumValue=" & Dramelio.Financial.Accounts.DefaultAccountType.DrawerAccount, Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noDrawers = True

        countResult = DbTools.ExecuteScaller("Select Count(AccountID) from DefaultAccounts Where EnumValue=" & Dramelio.Financial.Accounts.DefaultAccountType.SafeBoxAccount, Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noSafeBoxes = True

        countResult = DbTools.ExecuteScaller("Select Count(AccountID) from DefaultAccounts Where EnumValue=" & Dramelio.Financial.Accounts.DefaultAccountType.CCMachineAccount, Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noCCMAchine = True

        countResult = DbTools.ExecuteScaller("Select Count(ID) from LineItems ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noItems = True

        countResult = DbTools.ExecuteScaller("Select Count(ID) from Categories ", Nothing, Common.Services.GetConnectionString())
        ' This check sets the same flag as the line-items check. noItems therefore ends up True if
        ' either line items or categories are empty. For example, 50 items and 0 categories still
        ' marks items as missing.
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noItems = True

        countResult = DbTools.ExecuteScaller("Select Count(StationID) from Stations  ", Nothing, Common.Services.GetConnectionString())
        If countResult Is Nothing Or IsDBNull(countResult) Or countResult = 0 Then noStations = True


    End Sub
    ''' <summary>
    ''' Fetches the system user inside an empty With block, so the call's side effects are all that
    ''' matter. It then creates the default charges.
    ''' </summary>
    Public Sub Install()
        With Model.Employees.EmployeeCollection.GetSysUser()
        End With
        CreateDefault()
    End Sub

    Private Sub InstallDrawers()
        If noDrawers Then
        End If
    End Sub

    Private Sub InstallEmployees()
        If noEmps Then
        End If

        If noRoles Then
        End If
    End Sub

    Private Sub InstallSafeBoxes()
    End Sub

    ''' <summary>
    ''' Builds a fresh checker, so every call re-runs all count queries. It fails on the first
    ''' missing area among drawers, employees, roles, bank accounts, tables, safe boxes, vendors,
    ''' warehouses and items. It then requires the machine checks to pass. The stations, charges and
    ''' card-machine flags do not affect the result.
    ''' </summary>
    Public Shared Function IsAllGood() As Boolean
        With New SetupChecker
            If .noDrawers Or
            .noEmps Or
            .noRoles Then Return False
            If .noBankAccounts Or
            .noTables Or
            .noSafeBoxes Then Return False
            If .noVendors Then Return False
            If .noWareHouses Then Return False
            If .noItems Then Return False
            If Not .MachineInstalled Then Return False
            Return True
        End With
    End Function

    ''' <summary>
    ''' Pays for the full set of count queries just to read one flag.
    ''' </summary>
    Public Shared Function IsDrawersInstalled() As Boolean
        With New SetupChecker
            Return Not .noDrawers
        End With
    End Function


    ''' <summary>
    ''' Pays for the full set of count queries just to read one flag.
    ''' </summary>
    Public Shared Function IsEmployeesInstalled() As Boolean
        With New SetupChecker
            Return Not .noEmps
        End With
    End Function


#End Region

#Region "Properties"
    ''' <summary>
    ''' Each of these properties reads a flag fixed at construction, so it will not reflect setup
    ''' done afterwards.
    ''' </summary>
    Public ReadOnly Property BankAccountsInstalled() As Boolean
        Get
            Return Not noBankAccounts
        End Get
    End Property

    Public ReadOnly Property ChargesInstalled() As Boolean
        Get
            Return Not noCharges
        End Get
    End Property

    Public ReadOnly Property DrawersInstalled() As Boolean
        Get
            Return Not noDrawers
        End Get
    End Property

    Public ReadOnly Property EmployeesInstalled() As Boolean
        Get
            Return Not noEmps
        End Get
    End Property
    Public ReadOnly Property ItemsInstalled() As Boolean
        Get
            Return Not noItems
        End Get
    End Property


    ''' <summary>
    ''' Evaluated on every read rather than cached. The machine's drawer and safe accounts are
    ''' loaded by ID, and a loaded AccountID of 0 is treated as no account. The check then requires
    ''' a positive receipt station ID and warehouse ID.
    ''' </summary>
    Public ReadOnly Property MachineInstalled() As Boolean
        Get
            With New Dramelio.Financial.Accounts.Account(Common.thisMachineSettings.DrawerAccountID)
                If .AccountID = 0 Then Return False
            End With
            With New Dramelio.Financial.Accounts.Account(Common.thisMachineSettings.SafeAccountID)
                If .AccountID = 0 Then Return False
            End With
            ' Reads the station and warehouse IDs from a new settings instance. A value of 0 or
            ' below means not configured, for example a WareHouseID of 0 returns False.
            With New Common.thisMachineSettings
                'Station and store installed 
                If .RecieptStationID <= 0 Then Return False
                If .WareHouseID <= 0 Then Return False

            End With
            Return True
        End Get


    End Property
    Public ReadOnly Property SafeBoxesInstalled() As Boolean
        Get
            Return Not noSafeBoxes
        End Get
    End Property


    ''' <summary>
    ''' Not consulted by IsAllGood, so a database with no stations can still pass that check.
    ''' </summary>
    Public ReadOnly Property StationsInstalled() As Boolean
        Get
            Return Not noStations
        End Get
    End Property

    Public ReadOnly Property TablesInstalled() As Boolean
        Get
            Return Not noTables
        End Get
    End Property

    Public ReadOnly Property VendorsInstalled() As Boolean
        Get
            Return Not noVendors
        End Get
    End Property

    Public ReadOnly Property WareHouseInstalled() As Boolean
        Get
            Return Not noWareHouses
        End Get
    End Property

#End Region

End Class
