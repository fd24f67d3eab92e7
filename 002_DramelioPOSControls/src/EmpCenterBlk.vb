' Fills three employee grids on a tab control (clocked-in, active and all employees), each loaded
' on a thread-pool worker, and shows the clicked or selected employee in the EmpDetail panel with
' actions to adjust the account, write a check or edit the employee. The constructor subscribes to
' user login, prepares the grids and calls PreLoad, which starts the clocked-in load; switching
' tabs and RefreshReports start further loads. The fAjdust field links the adjustment dialog to
' its Add and Subtract handlers. The Proceed Payroll drop-down is built on load and rebuilt after
' payrolls are edited, and the menus and grids are shown or hidden by the logged-in user's role
' attributes.
Imports Dramelio.POS.Reporting
Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.Model.Employees
Imports Dramelio.Interfaces

Public Class EmpCenterBlk
    ''' <summary>
    ''' Active-employee list bound to gvBalances; LoadEmployees replaces it on every reload.
    ''' </summary>
    Private EmpsList As EmployeeCollection
    Private ClockedInEmpsList As EmployeeCollection
    Dim flag2 As Boolean = False

    Public InProgress As Boolean

    Private Sub frmAdminEmps_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CreatePayrollMenu()

    End Sub

    Public Sub BuildInterface()

    End Sub

    Private Sub LoadClockedInEmployees()
        Try

            ' Runs on a thread-pool worker queued by AsyLoadClockedInEmployees, so the whole list
            ' is fetched off the UI thread.
            ClockedInEmpsList = EmployeeCollection.GetClockedInEmployees

            Dim discardedBalance As String
            ' Reads each employee's Balance and throws the value away, so any work the getter does
            ' runs here on the worker, before the grid is bound.
            For c As Integer = 0 To ClockedInEmpsList.Count - 1
                discardedBalance = ClockedInEmpsList(c).Balance
            Next
            Forms.BaseControl.SetDataSource(gvclockedin, ClockedInEmpsList, Nothing)

        Catch ex As Exception
            ' A center closed while the pool thread loaded its list has no grid left to fill.
            If Not Me.IsDisposed Then Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub

    Private Sub LoadEmployees()
        Try
            EmpsList = New EmployeeCollection
            ' Only rows matching the Active=1 filter are loaded; gvClockedIn and gvEmps get their
            ' lists from other loads.
            EmpsList.Load(" Employees.Active=1")


            Dim discardedBalance As String
            For c As Integer = 0 To EmpsList.Count - 1
                discardedBalance = EmpsList(c).Balance
            Next
            Forms.BaseControl.SetDataSource(gvBalances, EmpsList, EmployeeBindingSource)
        Catch ex As Exception
            If Not Me.IsDisposed Then Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub

    Private Delegate Sub delg()
    ''' <summary>
    ''' Sets the grid's loading mode on the calling thread, then queues the fetch; this method
    ''' returns before the list arrives.
    ''' </summary>
    Private Sub AsyLoadClockedInEmployees()

        Try

            gvclockedin.IsLoadingMode = True

            Threading.ThreadPool.QueueUserWorkItem(AddressOf LoadClockedInEmployees)

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub AsyLoadActiveEmployees()

        Try

            gvBalances.IsLoadingMode = True

            Threading.ThreadPool.QueueUserWorkItem(AddressOf LoadEmployees)

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub


    Private Sub AsyLoadAllEmployees()

        Try

            gvEmps.IsLoadingMode = True

            Threading.ThreadPool.QueueUserWorkItem(AddressOf LoadAllEmployees)

        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    Private Sub LoadAllEmployees()
        Try
            ' A local list, so loading all employees leaves the EmpsList field behind gvBalances
            ' untouched.
            Dim EmpsList As EmployeeCollection
            EmpsList = New EmployeeCollection
            EmpsList = New EmployeeCollection
            EmpsList.Load("")

            Dim discardedBalance As String
            For c As Integer = 0 To EmpsList.Count - 1
                discardedBalance = EmpsList(c).Balance
            Next
            Forms.BaseControl.SetDataSource(gvEmps, EmpsList, BsAllEmps)
        Catch ex As Exception
            If Not Me.IsDisposed Then Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' A second call while InProgress is set returns at once. Because Finally clears the flag as
    ''' soon as the work item is queued, the guard covers only this call's own run, not the
    ''' background load, so two calls in a row each queue a load.
    ''' </summary>
    Public Sub PreLoad()
        Try
            If InProgress Then
                Return
            End If
            InProgress = True
            AsyLoadClockedInEmployees()
        Catch ex As Exception
            ' Errors are logged rather than shown in a message box, since this runs from the
            ' constructor and from a thread started by RefreshReports.
            Logging.LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.SystemError)
        Finally
            InProgress = False
        End Try
    End Sub
    Private Sub btnEmpsEditor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Handles clicks in both gvBalances and gvclockedin; the grid comes from sender. A header
    ''' click has RowIndex -1 and is ignored.
    ''' </summary>
    Private Sub gvBalances_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvBalances.CellClick, gvclockedin.CellClick
        Try
            If e.RowIndex < 0 Then Return
            Dim gv As DataGridView = DirectCast(sender, DataGridView)
            Dim crEmployee As Employee = DirectCast(gv.Rows(e.RowIndex).DataBoundItem, Employee)

            EmpDetail.Employee = crEmployee
            If EmpDetail.IsWaiting Then
                EmpDetail.IsWaiting = False
            End If
            ' The three action buttons are shown on the first row click and stay visible after
            ' that.
            If Not btnAdjust.Visible Then
                btnAdjust.Visible = True
            End If
            If Not btnEditEmployee.Visible Then
                btnEditEmployee.Visible = True
            End If
            If Not btnWriteCheck.Visible Then
                btnWriteCheck.Visible = True
            End If


        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Puts both report grids into loading mode at once, then starts their loads: clocked-in
    ''' through PreLoad on a new thread and the active list through the pool. gvEmps is not reloaded
    ''' here; it reloads when its tab is selected.
    ''' </summary>
    Public Sub RefreshReports()
        gvBalances.IsLoadingMode = True
        gvclockedin.IsLoadingMode = True

        If EmpDetail.Employee IsNot Nothing Then
            ' Replaces the detail panel's employee with a new Employee built from the same ID
            ' instead of keeping the old instance.
            EmpDetail.Employee = New Employee(EmpDetail.Employee.ID, True)
        End If

        ' PreLoad reloads the clocked-in list; the Active list is queued for reloading beside it.
        Dim T As Threading.Thread = Common.Services.GetNewThread(AddressOf PreLoad)
        T.Start()
        AsyLoadActiveEmployees()
    End Sub


    Private Sub CreatePayrollMenu()
        Dim Pys As Dramelio.Financial.Payrolls.PayRollCollection
        Pys = Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls
        ' Clearing first means repeated calls, as from TSPAddEditPayroll_Click, rebuild the list
        ' instead of appending duplicates.
        TSpProceedPayroll.DropDownItems.Clear()
        For Each cp As Dramelio.Financial.Payrolls.Payroll In Pys
            Dim mnuPayroll As New POSStripMenuItem
            mnuPayroll.Text = cp.Name
            ' The Tag holds the Payroll so ProceedPayroll_Click can read it back from the clicked
            ' item.
            mnuPayroll.Tag = cp
            AddHandler mnuPayroll.Click, AddressOf ProceedPayroll_Click
            TSpProceedPayroll.DropDownItems.Add(mnuPayroll)
        Next

    End Sub

    Private Sub ProceedPayroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Payroll As Dramelio.Financial.Payrolls.Payroll = CType(CType(sender, ToolStripItem).Tag, Dramelio.Financial.Payrolls.Payroll)
        Dim pe As New Admin.frmAdminPayroll
        ' Builds a new Payroll from the tagged one's PayrollID rather than passing the instance
        ' stored when the menu was built.
        pe.CrPayroll = New Dramelio.Financial.Payrolls.Payroll(Payroll.PayrollID)
        Try
            pe.ShowDialog()
        Catch ex As Exception

            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub
    Private Sub TSPAddEditPayroll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSPAddEditPayroll.Click
        Try
            Dim sbLK As New SelectorBLK
            sbLK.AdminMode = True
            sbLK.Type = SelectionListType.Payrolls
            ' Only an OK result opens the editor for the picked payroll's ItemID.
            If sbLK.ShowInform(True) = DialogResult.OK Then
                Dim PayroolBlk As New Admin.PayrollBlk(sbLK.ItemID)
                PayroolBlk.ShowControlInForm(True)
            End If
            ' Rebuilds the Proceed Payroll list so added or renamed payrolls appear, also those
            ' added with the picker's Add New before it was closed.
            CreatePayrollMenu()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub bLoader_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bLoader.DoWork

    End Sub

    ''' <summary>
    ''' Everything is hidden first, and then any valid role turns parts back on: ChangeSettings on
    ''' EmployeeCollection shows the three admin menus, and Read on EmployeeComissionReport shows
    ''' both report grids. A user with only the Read role sees the grids but not the menus.
    ''' </summary>
    Private Sub EmployeeChanged(ByVal UserID As Integer)
        mnuEmpRoles.Visible = False
        gvBalances.Visible = False
        gvclockedin.Visible = False
        mnuGlobalCom.Visible = False
        mnuPayrollEdit.Visible = False
        For Each Role As Security.RoleAttribute In Common.Services.CurrentUser.RolesAttributes
            If Role.Action = ActionType.ChangeSettings And Role.ObjectCode = GetType(EmployeeCollection).Name And Role.Valid Then
                mnuEmpRoles.Visible = True
                mnuGlobalCom.Visible = True
                mnuPayrollEdit.Visible = True
            End If
            If Role.Action = ActionType.Read And Role.ObjectCode = GetType(EmployeeComissionReport).Name And Role.Valid Then
                gvBalances.Visible = True
                gvclockedin.Visible = True
            End If
        Next
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddHandler Common.Services.UserLoggedIn, AddressOf EmployeeChanged
        ' The detail panel waits until a grid row is clicked, where IsWaiting is cleared.
        EmpDetail.IsWaiting = True
        gvBalances.SetDefaultTemplate()
        gvEmps.SetDefaultTemplate()
        gvclockedin.SetDefaultTemplate()
        Forms.BaseControl.SetProperites(mnuTools)
        Forms.BaseControl.SetProperites(mnuEditList)
        PreLoad()

    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Created in btnAdjust_Click and read and disposed by adjust_Add and adjust_Mins, so those
    ''' handlers rely on the dialog being open.
    ''' </summary>
    Private fAjdust As Forms.frmNumEntry

    Private Sub adjust_Add(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If EmpDetail.Employee Is Nothing Then Return

            ' HideProgress sits in Finally, so it also runs after the early return above and after
            ' an error.
            POSPreferences.ShowAsync(-1, "Adjusting Accounts..")
            ' The entered value is negated for Add: entering 25 and pressing Add calls
            ' AdjustAccount(-25), while Subtract calls AdjustAccount(25).
            EmpDetail.Employee.AdjustAccount(fAjdust.KeyPad1.Value * -1)
            fAjdust.Dispose()
            RefreshReports()
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            POSPreferences.HideProgress()
        End Try
    End Sub

    Private Sub adjust_Mins(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If EmpDetail.Employee Is Nothing Then Return
            POSPreferences.ShowAsync(-1, "Adjusting Accounts..")
            EmpDetail.Employee.AdjustAccount(fAjdust.KeyPad1.Value)
            fAjdust.Dispose()
            RefreshReports()
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            POSPreferences.HideProgress()
        End Try
    End Sub

    Private Sub btnAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdjust.Click
        Try
            ' A new entry form is built for each adjustment and stored in fAjdust for the two
            ' button handlers.
            fAjdust = New Forms.frmNumEntry
            fAjdust.Text = "Adjustment"
            fAjdust.KeyPad1.ShowDot = True
            ' btnRecurring carries the "Subtract" label and is wired to adjust_Mins; it is added
            ' to tblPriceLists before btnAdd.
            Dim btnAdd, btnRecurring As New POSButton
            btnAdd.Text = "Add"
            btnRecurring.Text = "Subtract"
            btnRecurring.Dock = DockStyle.Fill
            btnAdd.Dock = DockStyle.Fill
            fAjdust.KeyPad1.Format = Dramelio.Controls.StringFormatType.Currency
            AddHandler btnAdd.Click, AddressOf adjust_Add
            AddHandler btnRecurring.Click, AddressOf adjust_Mins
            fAjdust.tblPriceLists.Controls.Add(btnRecurring)
            fAjdust.tblPriceLists.Controls.Add(btnAdd)
            ' With the keypad's Enter hidden, the value is committed only through the Add and
            ' Subtract buttons.
            fAjdust.KeyPad1.ShowEnter = False
            fAjdust.ShowDialog()
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as the Write Check menu item: records a payment for the detail panel's
    ''' employee, then reloads both report grids.
    ''' </summary>
    Private Sub btnWriteCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteCheck.Click
        If EmpDetail.Employee IsNot Nothing Then
            BasePOSTools.AddEmployeepayment(EmpDetail.Employee.ID)
            RefreshReports()
        End If
    End Sub

    Private Sub tbEmps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbEmps.SelectedIndexChanged
        ' Tab index 0 is clocked-in, 1 active and 2 all employees, matching the cases in
        ' CrEmployee.
        If tbEmps.SelectedIndex = 0 Then
            AsyLoadClockedInEmployees()
        ElseIf tbEmps.SelectedIndex = 2 Then
            AsyLoadAllEmployees()
        ElseIf tbEmps.SelectedIndex = 1 Then
            AsyLoadActiveEmployees()
        End If

        ' CrEmployee is read right after the load is queued, so it reflects the new tab's current
        ' selection before reloading, or Nothing when no row is selected.
        EmpDetail.Employee = CrEmployee
    End Sub

    Private Sub gvclockedin_CellValueNeeded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gvclockedin.CellValueNeeded
        ' Only column 0 is filled, with the name of the row's bound Employee; other columns are
        ' left alone.
        If e.ColumnIndex = 0 Then
            Dim crEmployee As Employee = DirectCast(gvclockedin.Rows(e.RowIndex).DataBoundItem, Employee)
            If crEmployee IsNot Nothing Then
                e.Value = crEmployee.Name
            End If
        End If
    End Sub

    Private Sub mnuWarehouses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmps.Click
        ' Resets the preferences timer, then lets the user pick an employee and opens its
        ' EmployeeBlock.
        POSPreferences.ResetTimer()
        Dim ItemsSlctBlk As New SelectorBLK
        ItemsSlctBlk.AdminMode = True
        ItemsSlctBlk.Type = SelectionListType.Employees
        If ItemsSlctBlk.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim wBlk As New EmployeeBlock(ItemsSlctBlk.ItemID)

            If wBlk.ShowKeyBoardForm("", True) = Windows.Forms.DialogResult.OK Then

            End If
        End If
    End Sub

    Private Sub PosStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlobalCom.Click
        Try

            Dim gm As New Admin.GlobalComissionBLK
            gm.ShowDialog()

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub mnuAdjustStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewTimeSheet.Click
        ' Opens the employee time sheet viewer as a modal dialog.
        Dim twc As New Admin.EmployeeTimeSheetViewer
        twc.ShowDialog()
    End Sub

    Private Sub mnuRecieveItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewActionLog.Click
        ' Opens the user action log viewer as a modal dialog.
        Dim twc As New Admin.UserLogViewer
        twc.ShowDialog()
    End Sub

    Private Sub mnuTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWriteCheck.Click
        If EmpDetail.Employee IsNot Nothing Then
            BasePOSTools.AddEmployeepayment(EmpDetail.Employee.ID)
            RefreshReports()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an employee role and opens its editor for the selected ItemID.
    ''' </summary>
    Private Sub PosStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEmpRoles.Click
        Dim ItemsSlctBlk As New SelectorBLK
        ItemsSlctBlk.AdminMode = True
        ItemsSlctBlk.Type = SelectionListType.EmployeRoles
        If ItemsSlctBlk.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim wBlk As New Admin.EmployeeRole
            wBlk.Role = New Security.Role(ItemsSlctBlk.ItemID)
            wBlk.ShowControlInForm("", True)
        End If
    End Sub

    ''' <summary>
    ''' Selected employee of whichever grid the current tab shows; Nothing when that grid has no
    ''' selected row, the tab index is not 0 to 2, or the bound item is not an Employee.
    ''' </summary>
    Private ReadOnly Property CrEmployee() As Employee
        Get
            Dim CrObject As Object = Nothing
            Select Case tbEmps.SelectedIndex
                Case 0
                    If gvclockedin.SelectedRows.Count > 0 Then
                        CrObject = gvclockedin.SelectedRows(0).DataBoundItem
                    End If
                Case 1
                    If gvBalances.SelectedRows.Count > 0 Then
                        CrObject = gvBalances.SelectedRows(0).DataBoundItem
                    End If
                Case 2
                    If gvEmps.SelectedRows.Count > 0 Then
                        CrObject = gvEmps.SelectedRows(0).DataBoundItem
                    End If
            End Select
            If CrObject Is Nothing Then Return Nothing
            If Not TypeOf CrObject Is Employee Then Return Nothing
            Return CType(CrObject, Employee)
        End Get
    End Property

    ''' <summary>
    ''' CrEmployee is evaluated twice, each time from the grid's current selection.
    ''' </summary>
    Private Sub btnEditEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditEmployee.Click
        If CrEmployee IsNot Nothing Then
            Try
                Dim ebLK As New EmployeeBlock(CrEmployee.ID)
                ebLK.ShowKeyBoardForm()
            Catch ex As Exception
                Forms.GAMsgBox.ShowMsgbox(ex)
            End Try
        End If
    End Sub
End Class
