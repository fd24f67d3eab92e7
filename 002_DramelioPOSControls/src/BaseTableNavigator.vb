' A WinForms user control that serves as the navigation bar for the order screen of one table: it
' holds permission flags and passes most actions to the ITableHolder set as ParentHolder. Setting
' a non-null holder runs BuildInterface, which fills the flags from the logged-in user's
' authorizations. The getters for managing, voiding and cash or card settling also depend on
' IsEmployeeCanChangeOtherChecks. Two TableLayout pickers report a chosen table ID through
' SelectionChanged, one to move the current job and one to merge it, and a JobsHandler splits the
' job. CurrentJob is read through ParentHolder, so job-related actions need a holder assigned
' first.
#Region "Imports "

Imports Dramelio.Common
Imports System.Windows.Forms

#End Region

#Region "ITableNavigator"

Partial Public Class BaseTableNavigator
    Inherits UserControl
    Implements ITableNavigator

#Region "LocalVariables"

    ''' <summary>
    ''' Owning screen that receives the forwarded actions; it stays Nothing until assigned, and
    ''' members use it without a null check.
    ''' </summary>
    Private m_parentHolder As ITableHolder

#End Region

#Region "Properties"

#Region "Flages"

    Private m_IsMangeable As Boolean
    Private m_IsSettableCash As Boolean
    Private m_IsSettableCC As Boolean
    Private m_IsVoidable As Boolean
    Private m_IsPrintable As Boolean
    ''' <summary>
    ''' Acts as the gate for the other flags; it defaults to False, so every gated getter returns
    ''' False until it is set.
    ''' </summary>
    Private m_IsEmployeeCanChangeOtherChecks As Boolean

    Public Property IsManageable() As Boolean
        Get
            ' The setter stores the value regardless of the gate, so a flag set to True reads
            ' False while the gate is off and reads True again once the gate is turned on.
            If Not IsEmployeeCanChangeOtherChecks Then Return False
            Return m_IsMangeable
        End Get
        Set(ByVal value As Boolean)
            m_IsMangeable = value
        End Set
    End Property

    Public Property IsPrintable() As Boolean
        Get
            ' Unlike the other flags, printing does not depend on IsEmployeeCanChangeOtherChecks.
            Return m_IsPrintable
        End Get
        Set(ByVal value As Boolean)
            m_IsPrintable = value
        End Set
    End Property

    Public Property IsEmployeeCanChangeOtherChecks() As Boolean Implements ITableNavigator.IsEmployeeCanChangeOtherChecks
        Get
            Return m_IsEmployeeCanChangeOtherChecks
        End Get
        Set(ByVal value As Boolean)
            m_IsEmployeeCanChangeOtherChecks = value
            ' Changing the gate changes what the gated flags return, so the authorization hook
            ' runs again to let a derived control refresh what it shows.
            AuthorizeFunctions()
        End Set
    End Property

    Public Property IsSettelableCash() As Boolean Implements ITableNavigator.IsSettelableCash
        Get
            If Not IsEmployeeCanChangeOtherChecks Then Return False
            Return m_IsSettableCash
        End Get
        Set(ByVal value As Boolean)
            m_IsSettableCash = value
        End Set
    End Property

    Public Property IsSettelableCC() As Boolean Implements ITableNavigator.IsSettelableCC
        Get
            If Not IsEmployeeCanChangeOtherChecks Then Return False
            Return m_IsSettableCC
        End Get
        Set(ByVal value As Boolean)
            m_IsSettableCC = value
        End Set
    End Property

    Public Property IsVoidable() As Boolean Implements ITableNavigator.IsVoidable
        Get
            If Not IsEmployeeCanChangeOtherChecks Then Return False
            Return m_IsVoidable
        End Get
        Set(ByVal value As Boolean)
            m_IsVoidable = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Empty in the base class; derived controls override it to react to permission changes, and
    ''' both the gate setter and the interface call end up here.
    ''' </summary>
    Protected Overridable Sub AuthorizeFunctions()

    End Sub

    ''' <summary>
    ''' Explicit interface entry that forwards to the overridable method, so callers using
    ''' ITableNavigator get the derived override.
    ''' </summary>
    Private Sub ITableNavigator_AuthorizeFunctions() Implements ITableNavigator.AuthorizeFunctions
        AuthorizeFunctions()
    End Sub

    Public Sub Back(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.Back
        ParentHolder.GoBack()
    End Sub

    Public Overridable Property Mode() As UI.ControlMode Implements ITableNavigator.Mode
        Get
        End Get
        Friend Set(ByVal value As UI.ControlMode)
        End Set
    End Property

    ''' <summary>
    ''' Shadows Control.Enabled only so the interface member can be implemented; reads and writes go
    ''' straight to the base property.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean Implements ITableNavigator.Enabled
        Get
            Return MyBase.Enabled
        End Get
        Set(ByVal value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property

    Public Property ItemsAlignment() As HorizontalAlignment
        Get
        End Get
        Set(ByVal value As HorizontalAlignment)
        End Set
    End Property

    Public Overridable Sub BuildInterface() Implements ITableNavigator.BuildInterface
        ' With no employee logged in, the flags keep whatever values they had before.
        If Not Services.IsEmployeeLoggedIn(False) Then Exit Sub
        ' Each flag comes from an authorization check that takes an action ID and a type name;
        ' voiding is checked against CaseItem and the others against POSOrder. These setters leave
        ' the gate alone, so the gated getters can still return False.
        IsVoidable = Services.CurrentUser.IsAuthorized(Tables.POSOrderItems.CaseItemDataSource.ActionIDS.Voiding, GetType(Order.OrderItems.CaseItem).Name)
        IsManageable = Services.CurrentUser.IsAuthorized(Tables.POSOrderDataSource.ActionIDS.Managing, GetType(Tables.POSOrder).Name)
        IsPrintable = Services.CurrentUser.IsAuthorized(Tables.POSOrderDataSource.ActionIDS.Printing, GetType(Tables.POSOrder).Name)
        IsSettelableCash = Services.CurrentUser.IsAuthorized(Tables.POSOrderDataSource.ActionIDS.SettlingCash, GetType(Tables.POSOrder).Name)
        IsSettelableCC = Services.CurrentUser.IsAuthorized(Tables.POSOrderDataSource.ActionIDS.SettlingCC, GetType(Tables.POSOrder).Name)
    End Sub

    Private ReadOnly Property this() As ITableNavigator
        Get
            Return Me
        End Get
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Field initializers run before this body, so the TableLayout instance exists when the
    ''' handler is attached (MergeTable is attached by its Handles clause).
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler TableMover.SelectionChanged, AddressOf ChangeCurrentTable
    End Sub

#Region "Event Handler"


#Region "TableMerger Handling"

    ''' <summary>
    ''' The table chosen in the merge picker is passed as the target of the holder's merge.
    ''' </summary>
    Private Sub MergeTable(ByVal newTableID As Integer) Handles TableMerger.SelectionChanged
        ParentHolder.MergeTable(newTableID)
    End Sub

    Public Sub Merge(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.Merge
        ' Checks the Managing authorization directly rather than IsManageable, so the merge picker
        ' opens even when the gate flag is off.
        If Not Services.CurrentUser.IsAuthorized(Tables.POSOrderDataSource.ActionIDS.Managing, GetType(Tables.POSOrder).Name) Then Exit Sub
        ' Both pickers open in Move mode; the only difference is which handler receives their
        ' SelectionChanged.
        TableMerger.Mode = LayoutMode.Move
        TableMerger.ShowInMDIForm()
    End Sub

#End Region

#Region "TableMoving Handling"

    ''' <summary>
    ''' Separate picker instances keep the two SelectionChanged streams apart: the mover's goes to
    ''' ChangeCurrentTable and the merger's goes to MergeTable.
    ''' </summary>
    Private WithEvents TableMover As New TableLayout
    Private WithEvents TableMerger As New TableLayout

    Public Sub MoveTable(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.MoveTable
        ' Moving depends on the gate flag, while Merge and Split check the user's Managing
        ' authorization instead.
        If Not IsEmployeeCanChangeOtherChecks Then Exit Sub
        If TableMover Is Nothing Then TableMover = New TableLayout
        TableMover.Mode = LayoutMode.Move
        TableMover.ShowInMDIForm()
    End Sub

    Public Sub ChangeCurrentTable(ByVal newTableID As Integer) Implements ITableNavigator.ChangeCurrentTable
        ParentHolder.ChangeCurrentTableID(newTableID)
    End Sub

#End Region

#End Region


#Region "ITableNavigator.Implementation"

    Public Property ParentHolder() As ITableHolder Implements ITableNavigator.ParentHolder
        Get
            Return m_parentHolder
        End Get
        Set(ByVal value As ITableHolder)
            ' Assigning the same holder again does nothing, so BuildInterface is not rerun;
            ' assigning Nothing clears the holder without rebuilding.
            If m_parentHolder Is value Then Return
            m_parentHolder = value
            If value Is Nothing Then Return
            BuildInterface()
        End Set
    End Property

    Public Sub Print(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.Print
        ' Keys are labels for the printed check, padded to eight characters; Dictionary.Add throws
        ' on a duplicate, so each key in this method is distinct.
        Dim txt As New Dictionary(Of String, Object)
        ' For a delivery case only non-empty client fields are added: a client with just a phone
        ' and a city gives two entries, "Phone   " and "..      ". Any other table type gives a
        ' single "Table" entry.
        If CurrentJob.Table.TableType = TableType.DeliveryCase Then
            If Not CurrentJob.Client.Phone Is Nothing AndAlso Not CurrentJob.Client.Phone = "" Then
                txt.Add("Phone   ", CurrentJob.Client.Phone)
            End If
            If Not CurrentJob.Client.Email Is Nothing AndAlso Not CurrentJob.Client.Email = "" Then
                txt.Add("Email   ", CurrentJob.Client.Email)
            End If
            If Not CurrentJob.Client.Address1 Is Nothing AndAlso Not CurrentJob.Client.Address1 = "" Then
                txt.Add("Address ", CurrentJob.Client.Address1)
            End If
            If Not CurrentJob.Client.Address2 Is Nothing AndAlso Not CurrentJob.Client.Address2 = "" Then
                txt.Add("....... ", CurrentJob.Client.Address2)
            End If
            If Not CurrentJob.Client.Address3 Is Nothing AndAlso Not CurrentJob.Client.Address3 = "" Then
                txt.Add(".....   ", CurrentJob.Client.Address3)
            End If
            If Not CurrentJob.Client.Address4 Is Nothing AndAlso Not CurrentJob.Client.Address4 = "" Then
                txt.Add("....    ", CurrentJob.Client.Address4)
            End If
            If Not CurrentJob.Client.Address5 Is Nothing AndAlso Not CurrentJob.Client.Address5 = "" Then
                txt.Add("...     ", CurrentJob.Client.Address5)
            End If
            If Not CurrentJob.Client.City Is Nothing AndAlso Not CurrentJob.Client.City = "" Then
                txt.Add("..      ", CurrentJob.Client.City)
            End If
            If Not CurrentJob.Client.PostalCode Is Nothing AndAlso Not CurrentJob.Client.PostalCode = "" Then
                txt.Add(".       ", CurrentJob.Client.PostalCode)
            End If
            If Not CurrentJob.Client.State Is Nothing AndAlso Not CurrentJob.Client.State = "" Then
                txt.Add(" .      ", CurrentJob.Client.State)
            End If
            If Not CurrentJob.Client.Country Is Nothing AndAlso Not CurrentJob.Client.Country = "" Then
                txt.Add("   .    ", CurrentJob.Client.Country)
            End If
        Else
            txt.Add("Table", CurrentJob.TableName)
        End If
        ' The job and the label dictionary go to the printer together.
        POSPrinter.PrintCheck(CurrentJob, txt)
    End Sub

    Public ReadOnly Property CurrentJob() As Tables.POSOrder Implements ITableNavigator.CurrentJob
        Get
            ' Not cached; each read returns the holder's current job, so it follows any job change
            ' the holder makes.
            Return ParentHolder.CurrentJob
        End Get
    End Property

    Public Sub Settle(ByVal sender As Object, ByVal PayType As Dramelio.Payments.PaymentOptionType) Implements ITableNavigator.Settle
        ' Settle and SettleMulti behave the same: both call the holder's SettleMulti with False
        ' and the chosen payment type.
        ParentHolder.SettleMulti(False, PayType)
    End Sub

    Public Sub SettleMulti(ByVal sender As Object, ByVal PayType As Dramelio.Payments.PaymentOptionType) Implements ITableNavigator.SettleMulti
        ParentHolder.SettleMulti(False, PayType)
    End Sub

    Private WithEvents CaseSpliter As New JobsHandler

    Public Sub Split(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.Split
        If Not Services.CurrentUser.IsAuthorized(Tables.POSOrderDataSource.ActionIDS.Managing, GetType(Tables.POSOrder).Name) Then Exit Sub

        ' A closed and disposed JobsHandler cannot be shown again, so a new one is created.
        If CaseSpliter Is Nothing OrElse CaseSpliter.IsDisposed Then CaseSpliter = New JobsHandler
        ' The first job is reloaded from the data source by ID instead of using the in-memory
        ' CurrentJob; the second is a new empty order.
        CaseSpliter.Job1 = Tables.POSOrderDataSource.Load(CurrentJob.ID, Nothing)
        Dim tbl As Tables.Table = New POS.Tables.Table(CurrentJob.TableID)
        CaseSpliter.Job2 = New Tables.POSOrder
        CaseSpliter.ShowInMDIMaster(False)
    End Sub

    Private Sub Split_Complete(ByVal sender As Object, ByVal e As UI.Forms.BaseControl.BaseControlFormClosedArgs) Handles CaseSpliter.FormClosed
        ' Runs on any close of the split form. The job is reloaded from storage so changes made by
        ' the split show up, then tables are reloaded and the holder navigates back.
        ParentHolder.CurrentJob = Tables.POSOrderDataSource.Load(ParentHolder.CurrentJob.ID, Nothing)
        ParentHolder.RaiseReloadTables(sender, e)
        ParentHolder.GoBack()
    End Sub

    Public Sub ViewLog(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.ViewLog
        ' Modal log viewer filtered to entries for the current check's ID.
        Dim logViewer As New Controls.Admin.UserLogViewer
        logViewer.LogForCheck = True
        logViewer.CheckNum = CurrentJob.ID
        logViewer.ShowDialog()
    End Sub

    Public Sub Void(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.Void
        ' Voiding is handled entirely by the holder.
        ParentHolder.Void(sender, e)
    End Sub

    Public Sub NewTable(ByVal sender As Object, ByVal e As System.EventArgs) Implements ITableNavigator.NewTable
        Dim cFrmNum As New UI.Forms.frmNumEntry
        ' The keypad is cleared with no formatting, and the table's preferred price list is
        ' preselected.
        cFrmNum.KeyPad1.Format = Dramelio.Controls.StringFormatType.None
        cFrmNum.KeyPad1.Text = ""
        cFrmNum.SetShorPriceList(CurrentJob.Table.PreferedPriceListID)
        ' A job is created only when the dialog returns OK with a value above zero; cancelling or
        ' entering 0 leaves the current job untouched.
        If cFrmNum.ShowDialog = MsgBoxResult.Ok AndAlso cFrmNum.KeyPad1.Value > 0 Then
            ' The new job uses the keypad value, the current table ID and table type, and the
            ' price list picked in the dialog.
            Dim newJob As Tables.POSOrder = Tables.Table.GetNewJob(cFrmNum.KeyPad1.Value, CurrentJob.TableID, cFrmNum.SelectedPriceListID, CurrentJob.Table.TableType, Nothing)
            ' For example, a table named "T5" gives the person name "T5 New ".
            newJob.PersonName = newJob.TableName & " New "
            ParentHolder.CurrentJob = newJob
            ' The item block and the header still show the previous job until they are refreshed.
            ParentHolder.ItemsBLK.RefreshTotals()
            ParentHolder.ItemsBLK.RefreshItems()
            ParentHolder.Header.RefreshInfo()
        End If
    End Sub

#End Region

#End Region

End Class
#End Region
