' Presents a point-of-sale terminal's configuration as one object for a Windows Forms property
' grid, where the attributes on each property choose its category, label, drop-down converter or
' editor. Most properties hold no value of their own and forward each read and write to shared
' settings: thisMachineSettings for this machine, basePOSPreferences for printing and screen
' behaviour, and GAApplicationSettings for application-wide and card-gateway options. Account
' pickers turn a chosen text into a numeric ID, and company contact fields go to one address book
' object created on first use. The report-table switches instead edit a private array that the
' constructor loads and that only Save writes back, so callers construct, let the grid edit, then
' call Save.
Imports Dramelio.POS.UI
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Data.Common
Imports System.ComponentModel
Imports System.Windows.Forms.Design

''' <summary>
''' The grid groups rows by each property's Category attribute, not by the Region blocks, so a
''' property's place in the grid follows its Category text; a setter runs as soon as the user
''' commits that row.
''' </summary>
Public Class BaseCompanyInfo
    ''' <summary>
    ''' Backing store for CompanyInfo; it stays Nothing until the first company field is read or
    ''' written.
    ''' </summary>
    Private m_CompanyInfo As Dramelio.Common.AddressBook
    ''' <summary>
    ''' Table kinds currently switched on for reports; the constructor fills it and only ChangeValue
    ''' alters it, so the Show... getters see edits before Save writes them.
    ''' </summary>
    Private ReportTables() As TableType
#Region "Machine Settings"

    ''' <summary>
    ''' The getter shows the account name from thisMachineSettings while the setter takes a text
    ''' whose leading number is the account ID: Val reads leading digits, so "12 - Front" gives 12,
    ''' while a bare name such as "Front" gives 0 and is ignored, leaving the current account
    ''' unchanged.
    ''' </summary>
    <Category("Machine Setting."), DisplayName("Drawer"), TypeConverter(GetType(DrawerConverter))> Public Property Drawer() As String
        Get
            Return thisMachineSettings.DrawerAccountName
        End Get
        Set(ByVal value As String)
            ' Negative numbers fail the test too, so only a positive ID changes the drawer;
            ' nothing here clears it.
            If Val(value) > 0 Then
                thisMachineSettings.DrawerAccountID = Val(value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The drop-down comes from CreditMachineConverter, whose entries have the form
    ''' "AccountID - name". The setter takes the number before the dash.
    ''' </summary>
    <Category("Machine Setting."), TypeConverter(GetType(CreditMachineConverter)), DisplayName("Credit Card Machine")> Public Property CCMachine() As String
        Get
            Return thisMachineSettings.CCMachineAccountName
        End Get
        Set(ByVal value As String)
            If Val(value) > 0 Then
                thisMachineSettings.CCMachineAccountID = Val(value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The getter reads SafeBoxAccountName while the setter writes SafeAccountID, so the displayed
    ''' name follows a new ID only through thisMachineSettings.
    ''' </summary>
    <Category("Machine Setting."), DisplayName("Safe Box"), TypeConverter(GetType(SafeMachineConverter))> Public Property SafeBox() As String
        Get
            Return thisMachineSettings.SafeBoxAccountName
        End Get
        Set(ByVal value As String)
            If Val(value) > 0 Then
                thisMachineSettings.SafeAccountID = Val(value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' Same shape for the warehouse: the grid shows WarehouseName, and a positive leading number
    ''' from the chosen entry is written to WareHouseID.
    ''' </summary>
    <Category("Machine Setting."), DisplayName("Default Warehouse"), TypeConverter(GetType(WarehouseMachineConverter))> Public Property Warehouse() As String
        Get
            Return thisMachineSettings.WarehouseName
        End Get
        Set(ByVal value As String)
            If Val(value) > 0 Then
                thisMachineSettings.WareHouseID = Val(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as Drawer. The getter goes through RecieptStation, which refuses when none is set.
    ''' </summary>
    <Category("Machine Setting."), TypeConverter(GetType(RecieptMachineConverter)), DisplayName("Reciept Station")> Public Property RecieptStation() As String
        Get
            Try
                Return thisMachineSettings.RecieptStation.StationName
            Catch ex As Exception
                ' Not set yet: the row shows why, as Windows' property grid does with a getter that
                ' fails (Mono's refuses the whole page, where this station is chosen).
                Return ex.Message
            End Try
        End Get
        Set(ByVal value As String)
            If Val(value) > 0 Then
                thisMachineSettings.RecieptStationID = Val(value)
            End If
        End Set
    End Property
    ''' <summary>
    ''' The colour is kept as a packed ARGB integer: the setter stores ToArgb and the getter
    ''' rebuilds it with FromArgb, so opaque red round-trips as &amp;HFFFF0000.
    ''' </summary>
    <Category("Machine Setting."), DisplayName("Home Start Color")> Public Property HomeStartColor() As Color
        Get
            Dim rtv As New Color
            ' A failed conversion leaves rtv as the default Color, which is Color.Empty, so the
            ' grid shows an empty colour instead of an error. A stored 0 is not empty: FromArgb(0)
            ' is transparent black.
            Try
                rtv = Color.FromArgb(thisMachineSettings.HomeStartColor)
            Catch ex As Exception

            End Try
            Return rtv
        End Get
        Set(ByVal value As Color)
            ' Skipping Color.Empty keeps a cleared grid value from overwriting the stored colour
            ' with 0.
            If Not value.IsEmpty Then
                thisMachineSettings.HomeStartColor = value.ToArgb
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored like HomeStartColor but in HomeEndColorColor; the two ends are read and written
    ''' independently.
    ''' </summary>
    <Category("Machine Setting."), DisplayName("Home End Color")> Public Property HomeEndColor() As Color
        Get
            Dim rtv As New Color
            Try
                rtv = Color.FromArgb(thisMachineSettings.HomeEndColorColor)
            Catch ex As Exception

            End Try
            Return rtv
        End Get
        Set(ByVal value As Color)
            If Not value.IsEmpty Then
                thisMachineSettings.HomeEndColorColor = value.ToArgb
            End If
        End Set
    End Property
#End Region


#Region "Company Info"
    ''' <summary>
    ''' Hidden from the grid because the company fields below expose its parts one by one; each of
    ''' them reads through this property, so they all share one instance.
    ''' </summary>
    <Category("Company Info."), Browsable(False)> Public ReadOnly Property CompanyInfo() As Dramelio.Common.AddressBook
        Get
            If m_CompanyInfo Is Nothing Then
                ' m_CompanyInfo is assigned only here, with -1 as the first argument, so this
                ' instance lives as long as this object, and Save does not write it.
                m_CompanyInfo = New Dramelio.Common.AddressBook(-1, ContactInfoType.CompanyInfo, AddressType.CompanyAddress, Nothing)
            End If
            Return m_CompanyInfo
        End Get
    End Property

    ''' <summary>
    ''' The multiline string editor lets the name span several lines; the text goes unchanged into
    ''' FullName.
    ''' </summary>
    <Category("Company Info."), DisplayName("Company Name"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property CompanyName() As String
        Get
            Return CompanyInfo.FullName
        End Get
        Set(ByVal value As String)
            CompanyInfo.FullName = value
        End Set
    End Property
    ''' <summary>
    ''' Address edits the street block as one string through FullAddressOnly, while ZipCode, City,
    ''' State and Country below are separate fields of the same address book.
    ''' </summary>
    <Category("Company Info."), DisplayName("Address"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Address() As String
        Get
            Return CompanyInfo.FullAddressOnly
        End Get
        Set(ByVal value As String)
            CompanyInfo.FullAddressOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Phone, Fax and Email below pass straight through to the address book, with no format checks
    ''' here.
    ''' </summary>
    <Category("Company Info.")> Public Property Phone() As String
        Get
            Return CompanyInfo.Phone
        End Get
        Set(ByVal value As String)
            CompanyInfo.Phone = value
        End Set
    End Property
    <Category("Company Info.")> Public Property Fax() As String
        Get
            Return CompanyInfo.Fax
        End Get
        Set(ByVal value As String)
            CompanyInfo.Fax = value
        End Set
    End Property

    ''' <summary>
    ''' ZipCode, City, State and Country each write one field of the shared address book; they are
    ''' not combined with Address here.
    ''' </summary>
    <Category("Company Info."), DisplayName("Zip Code")> Public Property ZipCode() As String
        Get
            Return CompanyInfo.ZipCode
        End Get
        Set(ByVal value As String)
            CompanyInfo.ZipCode = value
        End Set
    End Property
    <Category("Company Info.")> Public Property City() As String
        Get
            Return CompanyInfo.City
        End Get
        Set(ByVal value As String)
            CompanyInfo.City = value
        End Set
    End Property
    <Category("Company Info.")> Public Property State() As String
        Get
            Return CompanyInfo.State
        End Get
        Set(ByVal value As String)
            CompanyInfo.State = value
        End Set
    End Property
    <Category("Company Info.")> Public Property Country() As String
        Get
            Return CompanyInfo.Country
        End Get
        Set(ByVal value As String)
            CompanyInfo.Country = value
        End Set
    End Property
    <Category("Company Info.")> Public Property Email() As String
        Get
            Return CompanyInfo.Email
        End Get
        Set(ByVal value As String)
            CompanyInfo.Email = value
        End Set
    End Property

    ''' <summary>
    ''' Shown under Computer Settings though declared in the company region; it writes straight to
    ''' thisMachineSettings.
    ''' </summary>
    <DisplayName("Computer Code"), Category("Computer Settings")> Public Property ComputerCode() As String
        Get
            Return thisMachineSettings.ComputerCode
        End Get
        Set(ByVal value As String)
            thisMachineSettings.ComputerCode = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The header and footer properties read and write basePOSPreferences on each access, so the
    ''' grid shows the live value and nothing here caches it.
    ''' </summary>
    <Category("Check Printing"), DisplayName("Footer 1"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Footer1() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintFooter1
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintFooter1 = value
        End Set
    End Property

    <Category("Check Printing"), DisplayName("Footer 2"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Footer2() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintFooter2
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintFooter2 = value
        End Set
    End Property

    <Category("Check Printing"), DisplayName("Fotter 3"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Footer3() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintFooter3
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintFooter3 = value
        End Set
    End Property

    <Category("Check Printing"), DisplayName("Footer 4"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Footer4() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintFooter4
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintFooter4 = value
        End Set
    End Property

    <Category("Check Printing"), DisplayName("Header 1"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property PrintHeader1() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintHeader1
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintHeader1 = value
        End Set
    End Property
    <Category("Check Printing"), DisplayName("Header 2"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property PrintHeader2() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintHeader2
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintHeader2 = value
        End Set
    End Property
    <Category("Check Printing"), DisplayName("Header 3"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property PrintHeader3() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintHeader3
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintHeader3 = value
        End Set
    End Property
    <Category("Check Printing"), DisplayName("Header 4"), Localizable(True), Editor(GetType(System.ComponentModel.Design.MultilineStringEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property PrintHeader4() As String
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintHeader4
        End Get
        Set(ByVal value As String)
            Dramelio.POS.UI.basePOSPreferences.PrintHeader4 = value
        End Set
    End Property
    ''' <summary>
    ''' The Boolean print switches forward to basePOSPreferences under other names: Print Check
    ''' After Closing maps to PrintAfterSettlement and Print Tips to PrintTipes.
    ''' </summary>
    <Category("Check Printing"), DisplayName("Print Check After Closing")> Public Property PrintAfterClose() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintAfterSettlement
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.PrintAfterSettlement = value
        End Set
    End Property
    <Category("Check Printing"), DisplayName("Print Change")> Public Property PrintChange() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintChange
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.PrintChange = value
        End Set
    End Property
    <Category("Check Printing"), DisplayName("Print Copy")> Public Property PrintCopy() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintCopy
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.PrintCopy = value
        End Set
    End Property
    <Category("Check Printing"), DisplayName("Print Tips")> Public Property PrintTips() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.PrintTipes
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.PrintTipes = value
        End Set
    End Property

    ''' <summary>
    ''' Forwards to CloseWindowAfterSend in basePOSPreferences.
    ''' </summary>
    <Category("Interactive Settings"), DisplayName("Close Screen After Sending Tickets")> Public Property CloseAfterSend() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.CloseWindowAfterSend
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.CloseWindowAfterSend = value
        End Set
    End Property
    ''' <summary>
    ''' The label and Description speak of log-off in minutes, but the value is kept in
    ''' CloseTableTimeOut; as a Decimal the grid accepts fractions such as 1.5.
    ''' </summary>
    <Category("Interactive Settings"), DisplayName("Auto. LogOff Time Out"), Description("Time out to log off the user in minutes")> Public Property AutoLogOff() As Decimal
        Get
            Return Dramelio.POS.UI.basePOSPreferences.CloseTableTimeOut
        End Get
        Set(ByVal value As Decimal)
            Dramelio.POS.UI.basePOSPreferences.CloseTableTimeOut = value
        End Set
    End Property

    ''' <summary>
    ''' AutoClockIn, FirstDayOfWeek and WeekVacationDays go to GAApplicationSettings rather than
    ''' basePOSPreferences.
    ''' </summary>
    <Category("Interactive Settings"), DisplayName("Auto. Clock In On Login"), Description("Automatically Clock In users when they log in.")> Public Property AutoClockIn() As Boolean
        Get
            Return Dramelio.Common.GAApplicationSettings.AutoClockIn
        End Get
        Set(ByVal value As Boolean)
            Dramelio.Common.GAApplicationSettings.AutoClockIn = value
        End Set
    End Property
    <Category("Interactive Settings"), DisplayName("First Day Of The Week"), Description("First day of the business week.")> Public Property FirstDayOfWeek() As DayOfWeek
        Get
            Return Dramelio.Common.GAApplicationSettings.FirstDayOfWeek
        End Get
        Set(ByVal value As DayOfWeek)
            Dramelio.Common.GAApplicationSettings.FirstDayOfWeek = value
        End Set
    End Property
    ''' <summary>
    ''' An array property: the grid edits it through a collection editor, and the setter hands the
    ''' whole new array to the settings in place of the previous one.
    ''' </summary>
    <Category("Interactive Settings"), DisplayName("Weekly Days Off"), Description("First day of the business week.")> Public Property WeekVacationDays() As DayOfWeek()
        Get
            Return Dramelio.Common.GAApplicationSettings.WeekVacationDays
        End Get
        Set(ByVal value As DayOfWeek())
            Dramelio.Common.GAApplicationSettings.WeekVacationDays = value
        End Set
    End Property
    ''' <summary>
    ''' Reading and writing take different routes: the getter asks the company-file service for its
    ''' path, while the setter stores a preference item; FileNameEditor supplies a file-open dialog.
    ''' </summary>
    <Category("Interactive Settings"), DisplayName("Quick Books Company File Path"), Description("Quick Books File For Books Syncing."), Editor(GetType(FileNameEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property QuickBooksFile() As String
        Get
            Return Dramelio.Common.QbServices.GetCompanyFilePath
        End Get
        Set(ByVal value As String)
            ' The path is saved at once, keyed by Services.CurrentCompanyID, rather than waiting
            ' for Save.
            Dramelio.Data.Common.PrefItem.saveValue(PrefItem.PrefItemType.QuickBooksFile, value, Services.CurrentCompanyID)
        End Set
    End Property
    ''' <summary>
    ''' ShowCreditNo sits in basePOSPreferences, while the gateway fields below sit in
    ''' GAApplicationSettings.
    ''' </summary>
    <Category("Credit Card Settings"), DisplayName("Show Credit Card Number On Print")> Public Property ShowCreditNo() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.ShowCCNo
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.ShowCCNo = value
        End Set
    End Property
    ''' <summary>
    ''' Switches gateway use in GAApplicationSettings.UseGateway; the gateway fields below are
    ''' separate settings and keep their values whichever way this is set.
    ''' </summary>
    <Category("Credit Card Settings"), DisplayName("Process Credit Cards")> Public Property ProcessCreditCards() As Boolean
        Get
            Return GAApplicationSettings.UseGateway
        End Get
        Set(ByVal value As Boolean)
            GAApplicationSettings.UseGateway = value
        End Set
    End Property
    ''' <summary>
    ''' The gateway login, key, address, delimiter, merchant ID, version and send-address properties
    ''' below are plain strings passed through without trimming or validation.
    ''' </summary>
    <Category("Credit Card Settings"), DisplayName("Gateway Log In")> Public Property GatewayLogIn() As String
        Get
            Return GAApplicationSettings.GatewayLogin
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewayLogin = value
        End Set
    End Property

    <Category("Credit Card Settings"), DisplayName("Accept Gift Credit Card")> Public Property AcceptGiftCreditCard() As Boolean
        Get
            Return Dramelio.POS.UI.basePOSPreferences.AcceptGiftCreditCard
        End Get
        Set(ByVal value As Boolean)
            Dramelio.POS.UI.basePOSPreferences.AcceptGiftCreditCard = Val(value)
        End Set
    End Property
    <Category("Gift Cards"), DisplayName("Gift Dollar To Point Value")> Public Property GiftCardDollarToPoint() As Decimal
        Get
            Return GAApplicationSettings.GiftCardDollarToPoint
        End Get
        Set(ByVal value As Decimal)
            GAApplicationSettings.GiftCardDollarToPoint = Val(value)
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Transaction Key")> Public Property TransactionKey() As String
        Get
            Return GAApplicationSettings.GatewayTxnKey
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewayTxnKey = value
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Gateway Address")> Public Property GatewayAddress() As String
        Get
            Return GAApplicationSettings.GatewayURL
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewayURL = value
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Delim Charachter")> Public Property Delimate() As String
        Get
            Return GAApplicationSettings.GatewayDelimChar
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewayDelimChar = value
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Merchiant ID")> Public Property MerchiantId() As String
        Get
            Return GAApplicationSettings.GatewayMerchiantID
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewayMerchiantID = value
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Gateway Version")> Public Property Version() As String
        Get
            Return GAApplicationSettings.GatewayVersion
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewayVersion = value
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Send Address")> Public Property SendAddress() As String
        Get
            Return GAApplicationSettings.GatewaySendAddr
        End Get
        Set(ByVal value As String)
            GAApplicationSettings.GatewaySendAddr = value
        End Set
    End Property
    ''' <summary>
    ''' Stored as the Decimal the grid parses; there is no range check here, so any number passes
    ''' through.
    ''' </summary>
    <Category("Credit Card Settings"), DisplayName("Tips Reserve Percentage")> Public Property TipsPrecentage() As Decimal
        Get
            Return GAApplicationSettings.CCTipsPrecentage
        End Get
        Set(ByVal value As Decimal)
            GAApplicationSettings.CCTipsPrecentage = value
        End Set
    End Property
    <Category("Credit Card Settings"), DisplayName("Send Track Data With CC TXN")> Public Property SendTrackData() As Boolean
        Get
            Return GAApplicationSettings.SendTrackData
        End Get
        Set(ByVal value As Boolean)
            GAApplicationSettings.SendTrackData = value
        End Set
    End Property
    ''' <summary>
    ''' Each Show... getter answers whether its TableType is in ReportTables, using
    ''' Enumerable.Contains on the array, and each setter goes through ChangeValue; the If/Else
    ''' returns the same result as Contains.
    ''' </summary>
    <Category("Reports Settings"), DisplayName("Show Bar Tables"), TypeConverter(GetType(BoolConverter))> Public Property ShowBarTables() As Boolean
        Get
            If ReportTables.Contains(TableType.BarTable) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.BarTable, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show Dine In Tables")> Public Property ShowDineInTables() As Boolean
        Get
            If ReportTables.Contains(TableType.DineInTable) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.DineInTable, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show Dine Out Tables")> Public Property ShowDineOutTables() As Boolean
        Get
            If ReportTables.Contains(TableType.DineOutTable) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.DineOutTable, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show To Go Tables")> Public Property ShowToGoTables() As Boolean
        Get
            If ReportTables.Contains(TableType.ToGoTable) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.ToGoTable, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show Delivery Tables")> Public Property ShowDeliveryTables() As Boolean
        Get
            If ReportTables.Contains(TableType.DeliveryTable) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.DeliveryTable, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show Drive Thru Tables")> Public Property ShowDriveThru() As Boolean
        Get
            If ReportTables.Contains(TableType.DriveThru) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.DriveThru, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show Custom 1 Tables")> Public Property ShowCustom1Tables() As Boolean
        Get
            If ReportTables.Contains(TableType.Custom1Table) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.Custom1Table, value)
        End Set
    End Property
    <Category("Reports Settings"), DisplayName("Show Custom 2 Tables")> Public Property ShowCustom2Tables() As Boolean
        Get
            If ReportTables.Contains(TableType.Custom2Table) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.Custom2Table, value)
        End Set
    End Property
    ''' <summary>
    ''' Adds or removes one table type in ReportTables; the adding path keeps the array free of
    ''' duplicates, so setting True twice changes nothing.
    ''' </summary>
    Private Sub ChangeValue(ByVal TbType As TableType, ByVal Value As Boolean)
        If Value Then
            If ReportTables.Contains(TbType) Then
                Exit Sub
            End If
            ' ReDim takes an upper bound, so passing the current length grows the array by one:
            ' with 3 entries it gets indices 0 to 3, and the new type goes into index 3.
            ReDim Preserve ReportTables(ReportTables.Length)
            ReportTables(ReportTables.Length - 1) = TbType
        Else
            ' Removal rebuilds the array from every entry that differs, so all copies of the type
            ' go, and removing an absent type yields an array with the same entries.
            Dim RepTypes As New ArrayList
            For I As Integer = 0 To ReportTables.Length - 1
                If ReportTables(I) <> TbType Then
                    RepTypes.Add(ReportTables(I))
                End If
            Next
            ' ToArray with the element type returns a typed TableType array, which replaces the
            ' old one.
            ReportTables = RepTypes.ToArray(GetType(TableType))
        End If

    End Sub
    <Category("Reports Settings"), DisplayName("Show Custom 2 Tables")> Public Property ShowCustom3Tables() As Boolean
        Get
            If ReportTables.Contains(TableType.Custom2Table) Then
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal value As Boolean)
            ChangeValue(TableType.Custom2Table, value)
        End Set
    End Property

    ''' <summary>
    ''' ReportTables must be filled here before the grid reads any Show... property, since every
    ''' such getter and ChangeValue use the array.
    ''' </summary>
    Public Sub New()
        ReportTables = Reporting.POSReporter.GetReportTableTypes()
    End Sub
    ''' <summary>
    ''' Writes ReportTables as a comma-separated list under the MainReportTypes preference for the
    ''' current company; entries whose numbers are 1, 4 and 5 give "1,4,5", with no trailing comma
    ''' because the separator is skipped after the last index.
    ''' </summary>
    Private Sub SaveTables()
        Dim strValue As String = ""
        For I As Integer = 0 To ReportTables.Length - 1
            ' Concatenating an enum with & turns it into its underlying number, not its name.
            strValue &= ReportTables(I)
            If Not (I = ReportTables.Length - 1) Then
                strValue &= ","
            End If
        Next
        ' The whole stored list is overwritten each time, so types switched off disappear from it.
        PrefItem.saveValue("MainReportTypes", strValue, Services.CurrentCompanyID)
    End Sub
    ''' <summary>
    ''' Save persists only the report-table list; every other property took effect when it was set,
    ''' through its settings object.
    ''' </summary>
    Public Sub Save()
        SaveTables()
    End Sub

End Class
