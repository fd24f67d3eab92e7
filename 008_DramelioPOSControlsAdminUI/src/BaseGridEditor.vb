' Runs an admin screen that pairs a SelectorGrid list with an editor panel, both chosen by the
' Type property. Setting Type builds the matching BaseAdminEditControl, wires its save and delete
' events, and disposes the previous editor. It then passes the type on to the grid. Picking a row
' loads that row's ID into the editor and shows the buttons the editor allows. The buttons call
' the editor's save and delete methods, whose events reload the grid. The m_SavedNew flag, set on
' save-new and cleared when items load, keeps that reload's selection from overwriting the blank
' editor.
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.Controls
Imports Dramelio.Financial.Accounts
Public Class BaseGridEditor
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        CommonPOSTools.GetEnumValues(GetType(SelectionListType), cbotest)

        Selector.BackColor = basePOSPreferences.DefaultLighterBackColor
        cbotest.Visible = True
    End Sub


#Region "Properties"
    Public ReadOnly Property Selector() As SelectorGrid
        Get
            Return SelectorV31
        End Get
    End Property
    <System.ComponentModel.DefaultValue(False)> Public Property AdminMode() As Boolean
        Get
            Return m_AdminMode
        End Get
        Set(ByVal value As Boolean)
            m_AdminMode = value
        End Set
    End Property
    ''' <summary>
    ''' Assigning here only replaces the reference; handler wiring, panel placement and disposal of
    ''' the old editor happen only when Type is set, through SetEditControlInterface.
    ''' </summary>
    Public Property EditControl() As BaseAdminEditControl
        Get
            Return m_EditControl
        End Get
        Set(ByVal value As BaseAdminEditControl)
            m_EditControl = value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(SelectionListType.None)> Public Property Type() As SelectionListType
        Get
            Return m_type
        End Get
        Set(ByVal value As SelectionListType)
            m_type = value
            ' The editor is swapped before the grid gets its type, so handlers that run from then
            ' on use the editor for that type.
            SetEditControlType()
            Selector.Type = value
        End Set
    End Property
#End Region

#Region "Private Property(s)"
    Private m_AdminMode As Boolean
    Private m_type As SelectionListType = SelectionListType.None
    ''' <summary>
    ''' Designed height of the current editor, read before it is docked; it stays 0 until an editor
    ''' is added, and while it is 0 Resizeing does nothing.
    ''' </summary>
    Private orgHeight As Integer
#End Region

#Region "Control Events"
    ''' <summary>
    ''' Reloads the grid so it shows the record that was saved or deleted. A cancelled save keeps
    ''' the editor and its input as they are.
    ''' </summary>
    Private Sub EditControl_SaveClose(ByVal sender As Object, ByRef cancel As Boolean)
        If Not cancel Then SelectorV31.LoadItems()
    End Sub

    Private Sub EditControl_SaveNew(ByVal sender As Object, ByRef cancel As Boolean)
        ' The reload's row selection must not load that row over the blank editor.
        If Not cancel Then m_SavedNew = True : SelectorV31.LoadItems()
    End Sub

    ''' <summary>
    ''' Unlike the two save handlers, this reloads even when cancel comes back True.
    ''' </summary>
    Private Sub EditControl_DeleteItem(ByVal sender As Object, ByRef cancel As Boolean)
        SelectorV31.LoadItems()
    End Sub

#End Region

#Region "Proeprty Sets"
    ''' <summary>
    ''' The new editor's handlers are attached before the old editor is unhooked and disposed, and
    ''' the panel is cleared first so the disposed control is no longer its child.
    ''' </summary>
    Private Sub SetEditControlInterface(ByVal ctl As BaseAdminEditControl)

        AddHandler ctl.SaveClose, AddressOf EditControl_SaveClose
        AddHandler ctl.SaveNew, AddressOf EditControl_SaveNew
        AddHandler ctl.DeleteItem, AddressOf EditControl_DeleteItem

        pnlEditControl.Controls.Clear()

        If Not m_EditControl Is Nothing Then
            RemoveHandler m_EditControl.SaveClose, AddressOf EditControl_SaveClose
            RemoveHandler m_EditControl.SaveNew, AddressOf EditControl_SaveNew
            RemoveHandler m_EditControl.DeleteItem, AddressOf EditControl_DeleteItem
            m_EditControl.Dispose()
        End If

        BeforAdding(ctl)
        pnlEditControl.Controls.Add(ctl)
        pnlEditControl.Invalidate()
        ' Stored last, so while BeforAdding runs, m_EditControl still points at the old, already
        ' disposed editor.
        m_EditControl = ctl
    End Sub
    Private m_EditControl As BaseAdminEditControl
    Private m_SavedNew As Boolean
#End Region

#Region "Add Item Events"
    ''' <summary>
    ''' Needs an editor in place; it enables the editor that BeforAdding left disabled and shows
    ''' only the actions that editor allows.
    ''' </summary>
    Private Sub AfterItemClicked()

        btnOk.Visible = EditControl.ShowSaveClose
        btnDelete.Visible = EditControl.ShowDelete
        btnSaveNew.Visible = EditControl.ShowSaveNew
        btnNew.Visible = EditControl.ShowSaveNew
        EditControl.Enabled = True

    End Sub

    ''' <summary>
    ''' Puts a freshly created editor into its idle state: save and delete hidden and the editor
    ''' disabled until a row or New is chosen, then sized to fill the panel.
    ''' </summary>
    Private Sub BeforAdding(ByVal ctl As BaseAdminEditControl)

        btnOk.Visible = False
        btnDelete.Visible = False
        btnSaveNew.Visible = False
        ' New shows at once, so an empty list can get its first row.
        btnNew.Visible = ctl.ShowSaveNew
        ctl.Enabled = False
        ctl.DisposeForm = False


        ctl.BorderStyle = BorderStyle.FixedSingle
        ctl.Font = Me.Font
        ctl.BackColor = basePOSPreferences.DefaultBackColor
        ' Read before Dock is set to Fill, so the splitter follows the editor's own height, not
        ' the panel's.
        orgHeight = ctl.Height
        Resizeing()
        ctl.Size = pnlEditControl.Size
        ctl.Dock = DockStyle.Fill
        ctl.Invalidate()
    End Sub

#End Region


    Private Sub Resizeing()
        ' Skipped before the handle exists or before any editor is added; Load and SizeChanged
        ' call it again later.
        If Not IsHandleCreated Then Exit Sub
        If orgHeight = 0 Then Exit Sub
        Dim minH As Integer = SplitContainer1.Height / 4
        Dim maxH As Integer = SplitContainer1.Height / 1.3
        ' Example: a container 600 high, an editor 300 high and a 40-high button give 260; an
        ' editor 500 high would give 60, which is raised to minH, 600 / 4 = 150.
        Dim newHeight As Integer = SplitContainer1.Height - orgHeight - btnSaveNew.Height
        If newHeight < minH Then newHeight = minH
        SplitContainer1.SplitterDistance = newHeight

    End Sub

    ''' <summary>
    ''' Several list types share one editor, and the account types differ only in the default
    ''' account type passed to AccountEditBlk. A type with no Case, such as None, leaves the current
    ''' editor and its handlers in place.
    ''' </summary>
    Private Sub SetEditControlType()

        Select Case m_type
            Case SelectionListType.UnitMeasure, SelectionListType.UnitMeasures
                SetEditControlInterface(New UnitMeasureBLK)

            Case SelectionListType.Account, SelectionListType.ExpenseAccount, SelectionListType.Expenses
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.Expense))

            Case SelectionListType.COGSAccount
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.Cost_of_Sales))

            Case SelectionListType.ARAccount
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.Accounts_Receivable))

            Case SelectionListType.InventoryAccount
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.Raw_Material))

            Case SelectionListType.CashDrawer
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.DrawerAccount))

            Case SelectionListType.SafeBoxes
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.SafeBoxAccount))

            Case SelectionListType.CCMachines
                SetEditControlInterface(New AccountEditBlk(DefaultAccountType.CCMachineAccount))

            Case SelectionListType.Employee, SelectionListType.EmpEditor
                SetEditControlInterface(New EmployeeBlock)

            Case SelectionListType.Vendor
                SetEditControlInterface(New VendorEditBlk)

            Case SelectionListType.MenuCategory
                SetEditControlInterface(New CategoryBlock)

            Case SelectionListType.Comment, SelectionListType.CoGuestComment
                SetEditControlInterface(New GuestCommentBLK)

            Case SelectionListType.Station, SelectionListType.Stations
                SetEditControlInterface(New StationEditBlock)

            Case SelectionListType.Warehouse, SelectionListType.Warehouses
                SetEditControlInterface(New WareHouseEditBlk)

            Case SelectionListType.SecurityLevel, SelectionListType.UserRoles
                SetEditControlInterface(New EmployeeRole)

            Case SelectionListType.PriceManager
                Dim pm As New PriceManager
                pm.HideSelector = True
                SetEditControlInterface(pm)

        End Select
    End Sub

#Region "Selection Events"

    Private Sub SelectorV31_ItemAdding(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectorV31.ItemAdding
        ' -1 is also the value Cancel sets, while New sets 0.
        EditControl.ObjectItemID = -1
        AfterItemClicked()
    End Sub

    Private Sub SelectorV31_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectorV31.SelectedItemChanged
        ' Skipped while a save-new reload is running; ItemsLoaded clears the flag afterwards.
        If m_SavedNew Then Exit Sub
        EditControl.ObjectItemID = SelectorV31.SelectedObjectID
        AfterItemClicked()
    End Sub

    Private Sub SelectorV31_ItemsLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectorV31.ItemsLoaded
        m_SavedNew = False
    End Sub

    Private Sub cbotest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbotest.SelectedIndexChanged
        Try
            ' The constructor fills this combo before the handle exists, so filling it does not
            ' change Type.
            If Not Me.IsHandleCreated Then Exit Sub
            ' Enum.Parse throws when the text is not a member name; the message box reports the
            ' error and Type stays as it was.
            Me.Type = CType([Enum].Parse(GetType(SelectionListType), cbotest.Text), SelectionListType)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        Dim cancel As Boolean
        ' cancel starts False and is read back after the call; when it is set, the ID is left
        ' alone so the entered data stays in the editor.
        EditControl.PreformSaveNew(cancel)
        ' A blank record follows a save, also when the editor already stood at -1 (0 then).
        If Not cancel Then EditControl.ObjectItemID = If(EditControl.ObjectItemID = -1, 0, -1)
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        EditControl.PreformSaveClose(False)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Reloads directly, in addition to any reload done by the DeleteItem handler.
        EditControl.PreformDeleteItem(False)
        SelectorV31.LoadItems()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If m_EditControl Is Nothing Then Exit Sub
        ' Returns the editor to -1 but leaves the action buttons as AfterItemClicked set them.
        EditControl.ObjectItemID = -1
    End Sub

    Private Sub BaseGridEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Load is the first point where the handle exists, so a resize skipped earlier in
        ' BeforAdding is applied here.
        Resizeing()
    End Sub

    Private Sub BaseGridEditor_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Resizeing()
    End Sub

#End Region
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If m_EditControl Is Nothing Then Exit Sub
        ' 0 differs from the -1 used by Cancel and ItemAdding; btnSaveNew alternates between these
        ' two values.
        EditControl.ObjectItemID = 0
        AfterItemClicked()
    End Sub

End Class
