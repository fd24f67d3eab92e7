' Shows the details of the order held by an ITableHolder: the table, open time, guest count and
' name, display ID, employees, price list and last order time. A second page shows the order's
' activity log. Setting ParentController stores the holder and calls RefreshInfo. The table,
' employee and guest-count click handlers edit the order through the holder, save it with
' UpdateCase(False), then refresh. CurrentJob and TableName are read from the holder on every
' access, so a holder must be set before any label is clicked. The two radio buttons switch pages:
' the general page refreshes the labels, and the activity page reloads the log on a thread pool
' worker.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI
Imports Dramelio.POS.Tables
Imports Dramelio.Logging
Imports Dramelio.Common
Imports Dramelio.Pricing
Imports Dramelio.Order
Imports Dramelio.POS.UI.Forms.frmMasterDialog
Imports System.Threading


Public Class TableInfoBLK
    ''' <summary>
    ''' Prefix of the title label; RefreshInfo appends the order's DisplayID to it.
    ''' </summary>
    Private Const TiketInfoTitle As String = "Ticket Information : #"
    Private m_ParentController As ITableHolder

    ''' <summary>
    ''' Does nothing until both a holder and an order exist. Called from another thread, it
    ''' re-invokes itself on the control's thread, waits, and returns, so the label writes after
    ''' each InvokeRequired check happen on the UI thread.
    ''' </summary>
    Public Sub RefreshInfo()
        If ParentController Is Nothing Then Return
        If CurrentJob Is Nothing Then Return
        If lblTableName.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lblTableName.Invoke(ad)
            Return
        End If
        ' The log is reloaded only while the activity page is the one selected.
        If PnlPagesControl1.SelectedPanel Is pnlActivity Then
            GetUserLog()
        End If

        lblTableName.Text = TableName


        If lblStartTime.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lblStartTime.Invoke(ad)
            Return
        End If
        lblStartTime.Text = CurrentJob.OpenDate.ToShortDateString + " " + CurrentJob.OpenDate.ToShortTimeString

        If lblGuestCount.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lblGuestCount.Invoke(ad)
            Return
        End If
        lblGuestCount.Text = CurrentJob.GuestCount



        If lblGuestName.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lblGuestName.Invoke(ad)
            Return
        End If
        ' In VB, comparing a Nothing string to "" gives True, so a missing reference also leaves
        ' the label empty.
        If CurrentJob.PersonReference <> "" Then
            lblGuestName.Text = CurrentJob.PersonReference
        Else
            lblGuestName.Text = ""
        End If

        If lbltitle.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lbltitle.Invoke(ad)
            Return
        End If


        lbltitle.Text = TiketInfoTitle & CurrentJob.DisplayID

        If lblMainEmployee.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lblMainEmployee.Invoke(ad)
            Return
        End If

        ' The main employee's UserName comes first, and each employee's Name is then appended. For
        ' example, main "Ann" with employees Ann and Bob shows "Ann,Bob".
        If CurrentJob.Employees.MainEmployee IsNot Nothing Then
            lblMainEmployee.Text = "" & CurrentJob.Employees.MainEmployee.UserName
        Else
            lblMainEmployee.Text = ""
        End If


        For Each item In CurrentJob.Employees
            ' A name is skipped only when it is already one of the comma-separated names shown.
            If Array.IndexOf(lblMainEmployee.Text.Split(","c), item.Name) = -1 Then
                lblMainEmployee.Text &= "," & item.Name
            End If
        Next

        ' The price list is looked up in the cached collection. If the order's PriceListID matches
        ' none, the label shows the current price list name inside "Auto Select [...]".
        Dim lista = Dramelio.Common.Caching.CacheStorage.GetItem(Of PriceListCollection)(Dramelio.Common.Caching.CacheItemStatusType.PriceLists)
        Dim pl = lista.GetPriceListByID(CurrentJob.PriceListID)
        If pl IsNot Nothing Then
            lblPriceList.Text = pl.Name
        Else
            lblPriceList.Text = "Auto Select [" & Dramelio.Pricing.PriceListCollection.GetCurrentPriceListName & "]"
        End If

        If lblLastOrder.InvokeRequired Then
            Dim ad As New BaseControl.CommonDelegate(AddressOf RefreshInfo)
            lblLastOrder.Invoke(ad)
            Return
        End If

        Dim dt = CurrentJob.Items.GetLastOrderTime
        ' A default DateTime means there is no order time, and the label is cleared.
        If dt <> Nothing Then
            lblLastOrder.Text = dt.ToShortDateString + " " + dt.ToShortTimeString
        Else
            lblLastOrder.Text = ""
        End If


    End Sub

    <ComponentModel.Browsable(False)> _
    Public ReadOnly Property TableName() As String
        Get
            Return ParentController.TableName
        End Get
    End Property

    ''' <summary>
    ''' The setter sends the activity panel behind the other panels, stores the holder and
    ''' refreshes. Assigning Nothing stores it, and RefreshInfo then returns at its first check.
    ''' </summary>
    Public Property ParentController() As ITableHolder


        Get
            Return m_ParentController
        End Get
        Set(ByVal value As ITableHolder)

            pnlActivity.SendToBack()
            m_ParentController = value
            RefreshInfo()
        End Set

    End Property

    ''' <summary>
    ''' Only works when the holder allows changing other checks. The move itself is delegated to the
    ''' navigator bar, and the refresh then shows the new table name.
    ''' </summary>
    Private Sub lblTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTableName.Click
        If ParentController.IsEmployeeCanChangeOtherChecks = False Then Return
        ParentController.NavigatorBar.MoveTable(sender, e)
        RefreshInfo()

    End Sub

    Private Sub lblServer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMainEmployee.Click
        If ParentController.IsEmployeeCanChangeOtherChecks = False Then Return
        Dim MainEmployeeChanged As Boolean = False
        ' If AuthorizationCheck throws, the exception is shown in a message box and nothing
        ' changes. The IsAuthorized check below then silently stops users who lack edit rights on
        ' CaseEmployee.
        Try
            Services.CurrentUser.AuthorizationCheck(ActionType.Edit, "Case Employee", -1)
        Catch ax As Exception
            GAMsgBox.ShowMsgbox(ax)
            Return
        End Try

        If Services.CurrentUser.IsAuthorized(ActionType.Edit, GetType(CaseEmployee).Name) = False Then Return

        Dim s As New SelectorBLK

        ' On OK, the selected employee becomes the only main user, and every other employee's
        ' MainUser is cleared.
        MainEmployeeChanged = False
        s.Type = SelectionListType.Employee
        If s.ShowInform(True) = Windows.Forms.DialogResult.OK Then
            For Each item In CurrentJob.Employees
                If item.UserID = s.ItemID Then

                    item.MainUser = True
                    MainEmployeeChanged = True
                Else
                    item.MainUser = False

                End If
            Next


            ' If the selected employee is not on the order yet, they are added and made main. The
            ' other employees were already cleared by the loop.
            If Not MainEmployeeChanged Then
                Dim eb = CurrentJob.Employees.Add(s.ItemID, False)
                eb.MainUser = True
            End If

            ' Saves the order through the holder before the labels are redrawn.
            ParentController.UpdateCase(False)
            RefreshInfo()
        End If


    End Sub

    Public ReadOnly Property CurrentJob() As IPOSOrder
        Get
            Return ParentController.CurrentJob

        End Get

    End Property

    Private Sub lblGuestCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblGuestCount.Click
        If ParentController.IsEmployeeCanChangeOtherChecks = False Then Return


        Using dlg As New Dramelio.POS.UI.Forms.frmNumEntry
        dlg.Dock = DockStyle.None
        ' The dialog is sized from its keypad. For example, a 300×400 keypad gives a 312×440
        ' dialog.
        dlg.Width = dlg.KeyPad1.Width * 1.04
        dlg.WindowState = FormWindowState.Normal
        dlg.Height = dlg.KeyPad1.Height * 1.1
        dlg.KeyPad1.ShowCancel = True
        dlg.KeyPad1.Format = Dramelio.Controls.StringFormatType.NoDecimal
        dlg.KeyPad1.Text = CurrentJob.GuestCount
        dlg.AutoSize = True

        ' Only a positive count is accepted, so cancel, 0 or a negative entry leaves GuestCount
        ' unchanged.
        If dlg.ShowDialog = Microsoft.VisualBasic.MsgBoxResult.Ok AndAlso dlg.KeyPad1.Value > 0 Then

            CurrentJob.GuestCount = dlg.KeyPad1.Value
            ParentController.UpdateCase(False)
            RefreshInfo()
        End If
        End Using
    End Sub


    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        lblGuestCount.Dock = DockStyle.Fill
        lblTableName.Dock = DockStyle.Fill
        lblMainEmployee.TextAlign = ContentAlignment.MiddleLeft
        lblTableName.TextAlign = ContentAlignment.MiddleLeft
        lblGuestCount.TextAlign = ContentAlignment.MiddleLeft

        lbltitle.TextAlign = ContentAlignment.MiddleCenter

        rdActivity.TextAlign = ContentAlignment.MiddleCenter
        rdGenreal.TextAlign = ContentAlignment.MiddleCenter
        rdGenreal.Image = My.Resources.Symbol_Information_2_24
        rdActivity.Image = My.Resources.View_log_24
        ' Add any initialization after the InitializeComponent() call. 
        ForeColor = Color.Black
        ' Double buffering with all painting done in WM_PAINT reduces flicker when the labels
        ' redraw.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint _
       Or ControlStyles.OptimizedDoubleBuffer, True)

    End Sub


    ''' <summary>
    ''' Only hides this control; the order is not changed.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Me.Visible = False
    End Sub

    Private Sub TbUserActivity_Opening(ByVal sender As Object, ByVal e As System.EventArgs)

        GetUserLog()

    End Sub
    ''' <summary>
    ''' Puts the grid into loading mode and queues the fetch on a thread pool thread, so the UI
    ''' thread does not wait. Any exception raised while queuing is swallowed.
    ''' </summary>
    Private Sub GetUserLog()
        Try
            gvLog.IsLoadingMode = True
            gvLog.BorderStyle = BorderStyle.FixedSingle
            ThreadPool.QueueUserWorkItem(Sub() AsyncGetUserLog())

        Catch ax As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the pool thread. It reads the log for CurrentJob.ID and passes it to SetDataSource
    ''' for the grid. A failure is reported in a message box.
    ''' </summary>
    Private Sub AsyncGetUserLog()
        Try
            Dim gl = LogItems.GetCaseLog(CurrentJob.ID)
            Forms.BaseControl.SetDataSource(gvLog, gl, Nothing)
        Catch ax As Exception
            GAMsgBox.ShowMsgbox(ax)
        End Try


    End Sub
    ''' <summary>
    ''' Selecting the general page re-reads every label from the order.
    ''' </summary>
    Private Sub rdGeneral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdGenreal.CheckedChanged

        If rdGenreal.Checked Then
            PnlPagesControl1.SelectedPanel = tblGeneral
            RefreshInfo()

        End If

    End Sub

    ''' <summary>
    ''' Selecting the activity page fetches the log again on every switch.
    ''' </summary>
    Private Sub rdActivity_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdActivity.CheckedChanged

        If rdActivity.Checked Then
            PnlPagesControl1.SelectedPanel = pnlActivity
            GetUserLog()
        End If

    End Sub
End Class
