' Lists the available payment options in a grid and lets the user open an editor for one by
' clicking its third column, rebuilding the list when the editor closes. The converter classes
' after it fill property-grid drop-downs with "ID - Name" strings for credit-machine, safe and
' drawer accounts, stations and active warehouses. Each converter loads its source list on first
' use and reuses it for its own lifetime. All of them allow typed values that are not in the list.
' BoolConverter instead passes through the base Boolean values.
#Region "Imports"

Imports Dramelio.POS.UI
Imports System.ComponentModel
Imports Dramelio.Templates
Imports Dramelio.POS.Controls.Base
Imports Dramelio.Payments
Imports Dramelio.POS.Controls
#End Region

Public Class CoPayments

#Region "Methods"
    ''' <summary>
    ''' Overloads with the same signature hides Control.Refresh rather than overriding it, so a call
    ''' made through a base Control reference repaints without reloading the payment list.
    ''' </summary>
    Public Overloads Sub Refresh()
        MyBase.Refresh()
        LoadPMTSets()
    End Sub
    ''' <summary>
    ''' Builds a fresh list on each call and swaps it in as the binding source, so repeated calls
    ''' never accumulate rows.
    ''' </summary>
    Private Sub LoadPMTSets()
        Dim pmtSettings As New List(Of ItemObject)
        Dim confs As Order.Expenses.CaseExpenseType = New Order.Expenses.CaseExpenseType

        Dim PmtMethods As Payments.PaymentOptionType()
        Dim UserType As String = Nothing
        Dim theDefault As Integer = 0
        Me.Text = "Payment Methods"
        ' Each returned payment type is looked up again to get the full option with its name and
        ' ID.
        PmtMethods = PaymentOptionCollection.GetAvaPaymentOptions()

        For n As Integer = 0 To PmtMethods.Length - 1
            Dim pmt As PaymentOption = PaymentOptionCollection.GetPaymentOption(PmtMethods(n))
            ' The click handler later reads theType and theValue3 from this object, so the
            ' SettingType and the option ID passed here must stay in step with it.
            pmtSettings.Add(New ItemObject("PMT:" & pmt.Name, pmt.PaymentType, "Click Here To Change ", pmt.PaymentOptionID, SettingType.PaymentOption))

        Next

        ' ResetBindings(False) makes the grid re-read the replaced list; False means only the
        ' values changed, not the column layout.
        PmtMethodsBS.DataSource = pmtSettings
        PmtMethodsBS.ResetBindings(False)
        gvPMTMethods.AlternatingRowsDefaultCellStyle = Nothing


    End Sub

    ''' <summary>
    ''' The grid template can only be applied after InitializeComponent has created gvPMTMethods.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.gvPMTMethods.SetDefaultTemplate(POSDataGrid.GaDataGridTemplateType.MideaBlack)
    End Sub

#End Region

#Region "Event Handlers"
    Private Sub gvPMTMethods_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvPMTMethods.CellClick
        ' Only clicks in the third column (index 2) open an editor; other cells do nothing.
        If (e.ColumnIndex = 2) Then

            Dim it As ItemObject = gvPMTMethods.Rows(e.RowIndex).DataBoundItem
            ' Rows are bound to ItemObject instances created in LoadPMTSets, so DataBoundItem
            ' yields one here.
            Dim s As SettingType = CType(it.theType, SettingType)

            Select Case s
                Case SettingType.PaymentOption
                    ' theValue3 holds the option ID and is converted to Integer for the editor's
                    ' constructor.
                    Dim form As New PaymentOptionBLK(CInt(it.theValue3))
                    ' The list is rebuilt once the editor closes, so edits appear in the grid at
                    ' once, and so does an option added through its Save And New.
                    form.ShowControlInForm("", True)
                    LoadPMTSets()
            End Select

        End If

    End Sub

#End Region
End Class

#Region "Credit Machine Converter"
''' <summary>
''' Supplies credit-machine system accounts as property-grid choices.
''' </summary>
Public Class CreditMachineConverter
    Inherits StringConverter
    ' Methods
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        ' True tells the property grid to show a drop-down list for the property.
        Return True
    End Function

    ''' <summary>
    ''' False leaves the field editable, so a value not in the list can still be typed.
    ''' </summary>
    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    ' Properties
    Private m_acs As List(Of Interfaces.ISystemAccount)
    ''' <summary>
    ''' Loaded lazily on first access and kept afterwards, so accounts added later do not appear
    ''' until a new converter instance is created.
    ''' </summary>
    Private ReadOnly Property Acs() As List(Of Interfaces.ISystemAccount)
        Get
            If (m_acs Is Nothing) Then
                m_acs = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.CreditMachine)
            End If
            Return m_acs
        End Get
    End Property
    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim arr As New ArrayList
        ' Each entry is cast to Account to read AccountID and Name.
        For Each acc As Dramelio.Financial.Accounts.Account In Acs
            ' For example, account 12 named Main becomes "12 - Main".
            arr.Add(acc.AccountID & " - " & acc.Name)
        Next
        ' The ArrayList is turned into a String array for the standard-values collection.
        Return New StandardValuesCollection(arr.ToArray(GetType(String)))
    End Function
End Class


#End Region

#Region "Safe Machine Converter"
''' <summary>
''' Same as CreditMachineConverter, but lists Safe system accounts.
''' </summary>
Public Class SafeMachineConverter
    Inherits StringConverter
    ' Methods
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    ' Properties
    Private m_acs As List(Of Interfaces.ISystemAccount)

    Private ReadOnly Property Acs() As List(Of Interfaces.ISystemAccount)
        Get
            If (m_acs Is Nothing) Then
                m_acs = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Safe)
            End If
            Return m_acs
        End Get
    End Property
    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim arr As New ArrayList
        For Each acc As Dramelio.Financial.Accounts.Account In Acs
            arr.Add(acc.AccountID & " - " & acc.Name)
        Next
        Return New StandardValuesCollection(arr.ToArray(GetType(String)))
    End Function
End Class
#End Region
#Region "Reciept Machine Converter"

''' <summary>
''' Lists stations rather than accounts, formatted as "StationID - StationName".
''' </summary>
Public Class RecieptMachineConverter
    Inherits StringConverter
    ' Methods
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    ' Properties
    Private m_acs As Catalog.Stations
    Private ReadOnly Property Acs() As Catalog.Stations
        Get
            If (m_acs Is Nothing) Then
                ' Stations come from the shared cache entry, not from a direct query, and are then
                ' held by this instance.
                m_acs = Dramelio.Common.Caching.CacheStorage.GetItem(Of Catalog.Stations)(Dramelio.Common.Caching.CacheItemStatusType.Stations)
            End If
            Return m_acs
        End Get
    End Property

    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim arr As New ArrayList
        For Each acc As Catalog.Station In Acs
            arr.Add(acc.StationID & " - " & acc.StationName)
        Next
        Return New StandardValuesCollection(arr.ToArray(GetType(String)))
    End Function
End Class
#End Region

#Region "Ware House Machine Converter"
''' <summary>
''' Lists active warehouses as "WareHouseID - Name".
''' </summary>
Public Class WarehouseMachineConverter
    Inherits StringConverter
    ' Methods
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function
    ' Properties
    Private m_acs As Dramelio.Inventory.Warehouses
    Private ReadOnly Property Acs() As Dramelio.Inventory.Warehouses
        Get
            If (m_acs Is Nothing) Then
                ' Loaded once per converter instance, so a warehouse activated later is missing
                ' from this instance's list.
                m_acs = Dramelio.Inventory.Warehouses.GetActiveWareHouses
            End If
            Return m_acs
        End Get
    End Property
    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim arr As New ArrayList
        For Each wh As Dramelio.Inventory.Warehouse In Acs
            arr.Add(wh.WareHouseID & " - " & wh.Name)
        Next
        Return New StandardValuesCollection(arr.ToArray(GetType(String)))
    End Function

End Class
''' <summary>
''' Keeps the base Boolean standard values but makes them non-exclusive, so the property grid allows
''' typed input.
''' </summary>
Public Class BoolConverter
    Inherits BooleanConverter

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function
    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        ' Returns whatever BooleanConverter supplies, unchanged.
        Return MyBase.GetStandardValues(context)
    End Function
End Class
#End Region
#Region "Drawer Machine Converter"
''' <summary>
''' Same pattern as the other account converters, listing Drawer system accounts.
''' </summary>
Public Class DrawerConverter
    Inherits StringConverter

    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return False
    End Function

    ' Properties
    Private m_acs As List(Of Interfaces.ISystemAccount)
    Private ReadOnly Property Acs() As List(Of Interfaces.ISystemAccount)
        Get
            If (m_acs Is Nothing) Then
                m_acs = Dramelio.Financial.Accounts.Accountant.GetSysAccounts(Dramelio.Financial.Accounts.DefaultAccountType.Drawer)
            End If
            Return m_acs
        End Get
    End Property
    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim arr As New ArrayList
        For Each acc As Dramelio.Financial.Accounts.Account In Acs
            arr.Add(acc.AccountID & " - " & acc.Name)
        Next
        Return New StandardValuesCollection(arr.ToArray(GetType(String)))
    End Function
End Class

#End Region
