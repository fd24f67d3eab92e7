' A header control for a POS order screen shows the current check's table, guest count, guest
' name, check number and main employee, and lets the user edit them by clicking the labels. Values
' are read from the order that ParentController.CurrentJob returns. Edits are written back into
' that order, followed by ParentController.UpdateCase(False) and then RefreshInfo to redraw the
' labels. ParentController, and ParentNavigator for table moves, must be set before the labels are
' clicked, because the click handlers use them without a null check. The guest-name editor borrows
' the TableHolder4's text keyboard and extra-mode panel, and turns off form key preview and the
' card reader until the keyboard's Action callback runs.
Imports Dramelio.Order
Imports Dramelio.Common
Imports Dramelio.Model
Imports System.Windows.Forms
Imports Dramelio.Model.Employees
Imports Dramelio.POS.Tables
Imports Dramelio.POS.UI
Public Class JHeader
    Private m_Mode As ControlMode
    Private Initlized As Boolean = False

    ''' <summary>
    ''' Set only when lblClientName_Click itself turned off key preview and the card reader.
    ''' ClientName_action uses it to restore them once and then clears it.
    ''' </summary>
    Private reverseKeypreview As Boolean

    ' Guest Text Titles
    Public Const MainEmployeeTitle As String = ""
    Public Const GuestCountTitle As String = "PPL: "
    ''' <summary>
    ''' Also serves as the placeholder shown when the order has no PersonReference.
    ''' lblClientName_TextChanged treats this text as "no name", so it is never saved as a name.
    ''' </summary>
    Public Const ClientNameTitle As String = "Guest "
    Public Const TableNameTitle As String = "Tbl: "
    Public Const CheckNumTitle As String = "# "

    Private m_ParentController As ITableHolder
    Private m_ParentNavigator As ITableNavigator
    Private tbInfo As New TableInfoBLK

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        lblClientName.Dock = DockStyle.Fill
        lblGuestCount.Dock = DockStyle.Fill
        lblTableName.Dock = DockStyle.Fill


        cntGuestNumber.ImageDown = My.Resources.Navigation_1_Down_Green_48
        cntGuestNumber.ImageUp = My.Resources.Navigation_1_Up_Green_48
        cntGuestNumber.TextBox.BorderStyle = BorderStyle.None
        cntGuestNumber.Dock = DockStyle.Fill
        lblMainEmployee.TextAlign = ContentAlignment.MiddleCenter
        lblInfo.Image = My.Resources.Symbol_Information_48

        ' The up button's colours are all white, and the down button copies them, so only the up
        ' button's colours need changing.
        With cntGuestNumber
            .BtnUp.FadeApperance.BackColor = Color.White
            .BtnUp.FadeApperance.BackColorMedium = Color.White
            .BtnUp.FadeApperance.MouseHoverColors.BackColorDark = Color.White
            .BtnUp.FadeApperance.MouseHoverColors.BackColor = Color.White
            .BtnUp.FadeApperance.MouseHoverColors.BackColorMedium = Color.White
            .BtnUp.FadeApperance.BackColorDark = Color.White

            .BtnDown.FadeApperance.MouseHoverColors.BackColor = .BtnUp.FadeApperance.MouseHoverColors.BackColor
            .BtnDown.FadeApperance.MouseHoverColors.BackColorMedium = .BtnUp.FadeApperance.MouseHoverColors.BackColorMedium
            .BtnDown.FadeApperance.MouseHoverColors.BackColorDark = .BtnUp.FadeApperance.MouseHoverColors.BackColorDark

            .BtnDown.FadeApperance.BackColor = .BtnUp.FadeApperance.BackColor
            .BtnDown.FadeApperance.BackColorMedium = .BtnUp.FadeApperance.BackColorMedium
            .BtnDown.FadeApperance.BackColorDark = .BtnUp.FadeApperance.BackColorDark

        End With

        ' Double buffering with user painting keeps the header from flickering when it repaints.
        MyBase.SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)

        MyBase.BackColor = basePOSPreferences.DefaultBackColor


    End Sub
    Property Mode() As ControlMode
        Get
            Return m_Mode
        End Get
        Set(ByVal Value As ControlMode)
            ' Returning early when the mode is unchanged keeps a repeated assignment from
            ' resetting the seat counter to 1.
            If m_Mode = Value Then
                Return
            End If
            m_Mode = Value
            If Value = ControlMode.EditMode Then
                cntGuestNumber.Visible = False
            Else
                ' Leaving edit mode always starts the seat counter back at guest 1.
                Me.cntGuestNumber.Value = 1
                cntGuestNumber.Visible = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' The guest seat counter is for adding items, so it shows only while the user may change this
    ''' check (the menus are hidden otherwise), and never in edit mode.
    ''' </summary>
    Public Sub SetGuestsVisibility()
        ' Leaves the counter alone when there is no controller, and in edit mode, where the Mode
        ' setter has already hidden it.
        If ParentController Is Nothing OrElse Mode = ControlMode.EditMode Then Return
        cntGuestNumber.Visible = ParentController.IsEmployeeCanChangeOtherChecks
    End Sub
    Public Property CurrentGuestNumber() As Integer
        Get
            Return cntGuestNumber.Value
        End Get
        Set(ByVal Value As Integer)
            cntGuestNumber.Value = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns Nothing while no controller is attached. RefreshInfo and lblClientName_Invalidated
    ''' use that to do nothing.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> ReadOnly Property CurrentJob() As POSOrder
        Get
            If ParentController Is Nothing Then
                Return Nothing
            Else : Return ParentController.CurrentJob
            End If

        End Get
    End Property
    <System.ComponentModel.Browsable(False)> ReadOnly Property TableName() As String
        Get
            Return ParentController.TableName
        End Get
    End Property

    ''' <summary>
    ''' Action callback of the shared text keyboard. It hides the keyboard and panel in every case,
    ''' but takes the typed value only when the entry was not cancelled. Setting the label text
    ''' fires lblClientName_TextChanged, and that handler stores the name in the order.
    ''' </summary>
    Private Sub ClientName_action(ByVal sender As Object, ByVal e As POS.UI.Forms.TextKeyboardEntry.TextKeyboardEntryEventARgs)
        If TypeOf ParentController Is TableHolder4 Then
            With CType(ParentController, TableHolder4)
                .TextKeyEntry.SendToBack()
                .TextKeyEntry.Visible = False
                .MenusSelector.ExtraModePanel.Visible = False

            End With
        End If
        If Not e.Cancel Then
            lblClientName.Text = e.Value
        End If

        If reverseKeypreview Then
            GetParentForm.KeyPreview = True
            reverseKeypreview = False
            Me.ParentController.MultiPMTControl.CardReader.Enabled = True
            ' Gift/credit acceptance is reset from the preferences rather than from any value held
            ' before the editor opened.
            Me.ParentController.MultiPMTControl.CardReader.AcceptGiftCreditCard = basePOSPreferences.AcceptGiftCreditCard
        End If

    End Sub
    ''' <summary>
    ''' When the control sits in an MDI child, the MDI parent form is returned, so KeyPreview is
    ''' read and changed on that outer form.
    ''' </summary>
    Private Function GetParentForm() As Form
        If Me.ParentForm Is Nothing Then
            Return Nothing
        ElseIf Not Me.ParentForm.MdiParent Is Nothing Then
            Return Me.ParentForm.MdiParent
        Else : Return Me.ParentForm
        End If
    End Function


    Private Sub lblClientName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClientName.Click
        If TypeOf ParentController Is TableHolder4 Then
            With CType(ParentController, TableHolder4)
                .TextKeyEntry.Title = "Guest Name"
                .TextKeyEntry.Value = lblClientName.Text
                .TextKeyEntry.Visible = True
                ' KeyPreview and the card reader are switched off only when preview was on.
                ' Recording that in reverseKeypreview means ClientName_action restores only what
                ' was changed here.
                If Not GetParentForm() Is Nothing AndAlso GetParentForm.KeyPreview Then
                    reverseKeypreview = True
                    Me.ParentController.MultiPMTControl.CardReader.Enabled = False
                    GetParentForm.KeyPreview = False
                End If

                .TextKeyEntry.BringToFront()
                ' Removing the handler before adding it keeps repeated clicks from attaching
                ' ClientName_action more than once.
                RemoveHandler .TextKeyEntry.Action, AddressOf ClientName_action
                AddHandler .TextKeyEntry.Action, AddressOf ClientName_action
                .MenusSelector.ExtraModePanel.Show()
                .MenusSelector.ExtraModePanel.BringToFront()

            End With
        End If

    End Sub
    ''' <summary>
    ''' Each label is checked in turn, and when one needs marshalling the whole method is re-invoked
    ''' on that label's thread. The earlier labels are then set again from the start. The main
    ''' employee label keeps its old text when the order has no main employee.
    ''' </summary>
    Public Sub RefreshInfo()
        Dim del1, del2, del3, del4, del5 As syncDelg
        If CurrentJob Is Nothing Then
            Exit Sub
        End If
        If lblTableName.InvokeRequired Then
            del1 = AddressOf RefreshInfo
            lblTableName.Invoke(del1)
        Else
            lblTableName.Text = TableNameTitle & TableName
            If lblGuestCount.InvokeRequired Then
                del2 = AddressOf RefreshInfo
                lblGuestCount.Invoke(del2)
            Else
                lblGuestCount.Text = GuestCountTitle & CurrentJob.GuestCount
                If lblClientName.InvokeRequired Then
                    del3 = AddressOf RefreshInfo
                    lblClientName.Invoke(del3)
                Else
                    ' An empty reference shows the "Guest " placeholder instead of a name.
                    If CurrentJob.PersonReference <> "" Then
                        lblClientName.Text = CurrentJob.PersonReference
                    Else : lblClientName.Text = ClientNameTitle
                    End If
                    If lblInfo.InvokeRequired Then
                        del4 = AddressOf RefreshInfo
                        lblInfo.Invoke(del4)
                    Else
                        lblInfo.Text = CheckNumTitle & CurrentJob.DisplayID

                        If lblMainEmployee.InvokeRequired Then
                            del5 = AddressOf RefreshInfo
                            lblMainEmployee.Invoke(del5)
                        Else

                            If Not CurrentJob.Employees.MainEmployee Is Nothing Then
                                lblMainEmployee.Text = "" & CurrentJob.Employees.MainEmployee.UserName

                            End If
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens a keypad dialog sized to the keypad with a small margin. For example, a 300 by 200
    ''' keypad gives a 312 by 220 form. Only an OK result with a value above zero is stored, so
    ''' cancelling or entering 0 keeps the old count.
    ''' </summary>
    Private Sub lblGuestCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblGuestCount.Click
        If Not ParentController.IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Dim num As New POS.UI.Forms.frmNumEntry
        num.Dock = DockStyle.None
        num.Width = num.KeyPad1.Width * 1.04
        num.WindowState = FormWindowState.Normal
        num.Height = num.KeyPad1.Height * 1.1
        num.KeyPad1.ShowCancel = True
        num.KeyPad1.Format = Dramelio.Controls.StringFormatType.None
        num.KeyPad1.Text = CurrentJob.GuestCount
        num.AutoSize = True
        If num.ShowDialog() = MsgBoxResult.Ok AndAlso num.KeyPad1.Value > 0 Then
            CurrentJob.GuestCount = num.KeyPad1.Value
            ParentController.UpdateCase(False)
            RefreshInfo()


        End If
        num.Dispose()
    End Sub
    <System.ComponentModel.Browsable(False)> _
    Property ParentController() As ITableHolder
        Get
            Return m_ParentController
        End Get
        Set(ByVal value As ITableHolder)
            m_ParentController = value
        End Set
    End Property
    <System.ComponentModel.Browsable(False)> _
    Property ParentNavigator() As ITableNavigator
        Get
            Return m_ParentNavigator
        End Get
        Set(ByVal value As ITableNavigator)
            m_ParentNavigator = value
        End Set
    End Property
    Private Sub lblTableName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTableName.Click
        If Not ParentController.IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        ' The navigator performs the move, and the refresh then shows the new table name.
        m_ParentNavigator.MoveTable(sender, e)
        RefreshInfo()
    End Sub

    ''' <summary>
    ''' Two checks guard the change. AuthorizationCheck throws, and its message is shown to the
    ''' user. IsAuthorized on the CaseEmployee type name returns False, and the handler then just
    ''' returns without a message.
    ''' </summary>
    Private Sub lblMainEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMainEmployee.Click
        If Not ParentController.IsEmployeeCanChangeOtherChecks Then
            Return
        End If
        Dim selector As POS.UI.Forms.SelectorV3

        Try
            Services.CurrentUser.AuthorizationCheck(ActionType.Modify, "Case Employee", -1)
        Catch ex As Exception
            POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
            Return
        End Try
        If Not Services.CurrentUser.IsAuthorized(ActionType.Modify, GetType(CaseEmployee).Name) Then
            Return
        End If
        selector = New POS.UI.Forms.SelectorV3
        selector.Type = POS.UI.SelectionListType.EmployeeList
        ' The selector reports the chosen employee's ID through ItemClick, and EmployeeChanged
        ' handles it.
        AddHandler selector.ItemClick, AddressOf Me.EmployeeChanged
        selector.ShowInfMDIorm()
    End Sub
    ''' <summary>
    ''' Every employee on the check whose UserID matches becomes the main employee, and all the
    ''' others are cleared. If none matches, the ID is added and marked as main. For example, with
    ''' employees 5 and 7 and a choice of 9, both are cleared and 9 is added as main.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal sender As Object, ByVal ItemID As Integer)
        Dim ce As CaseEmployee
        Dim found As Boolean
        For Each ce In CurrentJob.Employees
            If ce.UserID = ItemID Then
                ce.MainUser = True
                found = True
            Else
                ce.MainUser = False
            End If
        Next
        If Not found Then
            ce = CurrentJob.Employees.Add(ItemID, False)
            ce.MainUser = True
        End If
        ParentController.UpdateCase(False)
        RefreshInfo()
    End Sub


    ''' <summary>
    ''' Saves only a real change. Skipping text that equals the stored reference avoids an extra
    ''' UpdateCase when RefreshInfo writes the stored name back. Skipping the placeholder keeps
    ''' "Guest " from being stored.
    ''' </summary>
    Private Sub lblClientName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblClientName.TextChanged
        If lblClientName.Text = CurrentJob.PersonReference OrElse lblClientName.Text = ClientNameTitle Then
            Return
        End If
        CurrentJob.PersonReference = lblClientName.Text
        ParentController.UpdateCase(False)
        Return
    End Sub

    ''' <summary>
    ''' Handles VisibleChanged and syncs the label with the order's reference. Assigning only when
    ''' the text differs avoids firing TextChanged for no change.
    ''' </summary>
    Private Sub lblClientName_Invalidated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClientName.VisibleChanged
        Dim theText As String
        If CurrentJob Is Nothing Then
            Return
        End If
        If CurrentJob.PersonReference <> "" Then
            theText = CurrentJob.PersonReference
        Else : theText = ClientNameTitle
        End If
        If lblClientName.Text <> theText Then
            lblClientName.Text = theText
        End If

    End Sub
    Event GuestNumberChanged(ByVal NewValue As Integer)
    Private Sub cntGuestNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntGuestNumber.TextChanged
        ' Raised whenever the seat counter's text changes, passing its current value.
        RaiseEvent GuestNumberChanged(Val(cntGuestNumber.Value))
    End Sub

    Private Sub cntGuestNumber_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cntGuestNumber.VisibleChanged
        ' Bringing the counter to the front when it is shown keeps it in front of its sibling
        ' controls.
        If cntGuestNumber.Visible Then
            cntGuestNumber.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' A single TableInfoBLK is reused. It is added to the extra-mode panel, and its VisibleChanged
    ''' handler attached, only the first time, so later clicks do not duplicate the handler.
    ''' </summary>
    Private Sub lblInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfo.Click
        tbInfo.Dock = DockStyle.Fill
        tbInfo.ParentController = ParentController
        tbInfo.Visible = True
        tbInfo.BringToFront()

        If Not ParentController.MenusSelector.ExtraModePanel.Controls.Contains(tbInfo) Then
            ParentController.MenusSelector.ExtraModePanel.Controls.Add(tbInfo)
            AddHandler tbInfo.VisibleChanged, AddressOf tbinfo_VisiblityChanged
        Else
            ParentController.MenusSelector.ExtraModePanel.BringToFront()
        End If

        ParentController.MenusSelector.Mode = LayoutMode.ExtraMode
    End Sub
    ''' <summary>
    ''' When the info block is hidden, the labels are refreshed from the order and the menu selector
    ''' goes back to menus-only layout.
    ''' </summary>
    Private Sub tbinfo_VisiblityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not tbInfo.Visible Then
            RefreshInfo()
            ParentController.MenusSelector.Mode = LayoutMode.MenusOnly
        End If
    End Sub
    ''' <summary>
    ''' Matches RefreshInfo's signature so that RefreshInfo can pass itself to Control.Invoke.
    ''' </summary>
    Friend Delegate Sub syncDelg()
End Class
