' Pairs a selector list with an edit panel for one kind of list record. Setting Type passes the
' list type to the selector, reloads it, and builds the matching edit control, which replaces and
' disposes the previous one in pnlEditControl. Clicking or adding an item in the selector sets the
' edit control's ObjectItemID, with -1 for a new item, and shows the action buttons the edit
' control allows. Every save or delete ends by reloading the selector, whether it starts from
' these buttons or from the edit control's own events.
Imports System.Windows.Forms
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

Public Class BaseListEditor
    Inherits POS.UI.Forms.BaseControl

    Public ReadOnly Property Selector() As Dramelio.POS.UI.Forms.SelectorV3
        Get
            Return SelectorV31
        End Get
    End Property
    Private m_EditControl As Dramelio.POS.Controls.BaseAdminEditControl
    Public Property EditControl() As POS.Controls.BaseAdminEditControl
        Get
            Return m_EditControl
        End Get
        Set(ByVal value As POS.Controls.BaseAdminEditControl)
            m_EditControl = value
        End Set
    End Property
#Region "Type Of Control"
    ''' <summary>
    ''' The setter must give the selector its type before LoadControls so the list is built for that
    ''' type. The edit control is swapped afterwards. A type with no case in SetEditControlType
    ''' leaves the previous edit control in place.
    ''' </summary>
    Private m_type As POS.UI.SelectionListType = SelectionListType.None
    <System.ComponentModel.DefaultValue(SelectionListType.None)> _
    Public Property Type() As POS.UI.SelectionListType
        Get
            Return m_type
        End Get
        Set(ByVal value As POS.UI.SelectionListType)
            m_type = value
            Selector.Type = value
            Selector.LoadControls()          'Load Item
            SetEditControlType()
        End Set
    End Property
#End Region

#Region "EditControl Events"

    ''' <summary>
    ''' These handlers run when the edit control saves or deletes on its own. They reload the
    ''' selector and leave cancel unchanged.
    ''' </summary>
    Private Sub EditControl_SaveClose(ByVal sender As Object, ByRef cancel As Boolean)
        SelectorV31.LoadControls()
    End Sub

    Private Sub EditControl_SaveNew(ByVal sender As Object, ByRef cancel As Boolean)
        SelectorV31.LoadControls()
    End Sub

    Private Sub EditControl_DeleteItem(ByVal sender As System.Object, ByRef cancel As Boolean)
        SelectorV31.LoadControls()
    End Sub

#End Region

#Region "Editcontrol Function"
    ''' <summary>
    ''' Handlers go onto the new control before the old one is detached. The old control is unhooked
    ''' and disposed so a discarded control can no longer trigger selector reloads.
    ''' </summary>
    Private Sub SetEditControlInterface(ByVal ctl As POS.Controls.BaseAdminEditControl)
        AddHandler ctl.SaveClose, AddressOf EditControl_SaveClose
        AddHandler ctl.SaveNew, AddressOf EditControl_SaveNew
        AddHandler ctl.DeleteItem, AddressOf EditControl_DeleteItem
        pnlEditControl.Controls.Clear()
        If m_EditControl IsNot Nothing Then
            RemoveHandler m_EditControl.SaveClose, AddressOf EditControl_SaveClose
            RemoveHandler m_EditControl.SaveNew, AddressOf EditControl_SaveNew
            RemoveHandler m_EditControl.DeleteItem, AddressOf EditControl_DeleteItem
            m_EditControl.Dispose()
        End If
        BeforAdding(ctl)
        pnlEditControl.Controls.Add(ctl)
        pnlEditControl.Invalidate()
        m_EditControl = ctl
    End Sub
    ''' <summary>
    ''' Button visibility copies the edit control's Show flags, and the control is enabled only now
    ''' that an item is chosen. Both callers check EditControl for Nothing first.
    ''' </summary>
    Private Sub AfterItemClicked()
        btnOk.Visible = EditControl.ShowSaveClose
        btnDelete.Visible = EditControl.ShowDelete
        btnSaveNew.Visible = EditControl.ShowSaveNew
        EditControl.Enabled = True
    End Sub

    ''' <summary>
    ''' A freshly added control starts disabled with every action button hidden, so nothing can be
    ''' saved until the selector picks or adds an item. Dock Fill keeps it sized to the panel.
    ''' </summary>
    Private Sub BeforAdding(ByVal ctl As POS.Controls.BaseAdminEditControl)

        btnOk.Visible = False
        btnDelete.Visible = False
        btnSaveNew.Visible = False
        ctl.Enabled = False
        ctl.DisposeForm = False
        ctl.BorderStyle = BorderStyle.FixedSingle
        ctl.Font = Me.Font
        ctl.BackColor = POS.UI.basePOSPreferences.DefaultBackColor
        ctl.Size = pnlEditControl.Size
        ctl.Dock = DockStyle.Fill
        ctl.Invalidate()
    End Sub
    Private Sub SetEditControlType()
        Select Case m_type
            Case SelectionListType.Unit_Measure
                SetEditControlInterface(New Controls.UnitMeasureBLK)
            ' All five account list types share AccountEditBlk.
            Case SelectionListType.Checking_Accounts, _
             SelectionListType.Credit_Cards, _
             SelectionListType.Liability_Accounts, _
             SelectionListType.Other_Current_Asset_Accounts, _
             SelectionListType.Expense_Accounts
                SetEditControlInterface(New Controls.AccountEditBlk)
            Case SelectionListType.Employee
                SetEditControlInterface(New Controls.EmployeeBlock)
            Case SelectionListType.Vendor
                SetEditControlInterface(New VendorEditBlk)
            Case SelectionListType.Category
                SetEditControlInterface(New Controls.CategoryBlock)
            Case SelectionListType.Guest_Comment
                SetEditControlInterface(New GuestCommentBLK)
            Case SelectionListType.Station
                SetEditControlInterface(New Controls.StationEditBlock)
            Case SelectionListType.Warehouse
                SetEditControlInterface(New Controls.WareHouseEditBlk)
            Case SelectionListType.EmployeeRole
                SetEditControlInterface(New EmployeeRole)
            Case SelectionListType.PriceModifier
                ' HideSelector is set before the control is installed.
                Dim prv As New UI.PriceManager
                prv.HideSelector = True
                SetEditControlInterface(prv)
            Case Else
        End Select
    End Sub
#End Region

#Region "Selector Event"
    ''' <summary>
    ''' Adding an item sets ObjectItemID to -1, the value used here for a new record.
    ''' </summary>
    Private Sub SelectorV31_ItemAdding(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectorV31.ItemAdding
        If EditControl Is Nothing Then Exit Sub
        EditControl.ObjectItemID = -1
        AfterItemClicked()
    End Sub

    Private Sub SelectorV31_ItemClick(ByVal sender As Object, ByVal ItemID As Integer) Handles SelectorV31.ItemClick
        If EditControl Is Nothing Then Exit Sub
        EditControl.ObjectItemID = ItemID
        AfterItemClicked()

    End Sub
#End Region
    Public Sub New()
        InitializeComponent()
        ' Fills cbotest with the SelectionListType names so a type can be picked by its text.
        CommonPOSTools.GetEnumValues(GetType(SelectionListType), cbotest)
        cbotest.Visible = True
        Selector.BackColor = POS.UI.basePOSPreferences.DefaultLighterBackColor
    End Sub

    Private Sub cbotest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbotest.SelectedIndexChanged
        Try
            ' Selection changes that arrive before the handle exists are ignored, for example
            ' during the fill in the constructor. Parse failures are shown through GAMsgBox.
            If Not Me.IsHandleCreated Then Exit Sub
            Type = [Enum].Parse(GetType(SelectionListType), cbotest.Text)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' These buttons are visible only after AfterItemClicked has run. Each passes False to the edit
    ''' control's action and then reloads the selector.
    ''' </summary>
    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        EditControl.PreformSaveNew(False)
        SelectorV31.LoadControls()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        EditControl.PreformSaveClose(False)
        SelectorV31.LoadControls()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        EditControl.PreformDeleteItem(False)
        SelectorV31.LoadControls()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel only resets ObjectItemID to -1. It does not reload the selector or hide the
        ' buttons.
        If EditControl Is Nothing Then Exit Sub
        EditControl.ObjectItemID = -1
    End Sub


End Class
