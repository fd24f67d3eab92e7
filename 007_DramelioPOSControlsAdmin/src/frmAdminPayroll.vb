' A wizard form for running one payroll. Step 0 previews employees and lets an adjustment be typed
' into a number-entry dialog. Step 1 sets each employee's payment amount and chooses check or
' cash. It also assigns bank or safe-box accounts. Step 2 checks that every employee has an
' account, processes the payroll and disposes the form. The payroll comes from the CrPayroll
' property, or else from the full list bound on Load. The adjustment dialog and the row it edits
' are held in fields, so the button handler can reach them while the dialog is open.
Imports Dramelio.Financial.Payrolls
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

Public Class frmAdminPayroll

    ''' <summary>
    ''' The payroll being processed. It stays Nothing until CrPayroll is set, and step 2 replaces it
    ''' with the binding source's current payroll.
    ''' </summary>
    Private m_CrPayroll As Payroll
    ''' <summary>
    ''' The number-entry dialog shared by the cell-click handlers. BtnNegPos_Click disposes it after
    ''' writing the adjustment.
    ''' </summary>
    Private AdjForm As frmNumEntry
    ''' <summary>
    ''' The employee row being adjusted, read by BtnNegPos_Click while the dialog is open.
    ''' </summary>
    Private item As PayRollEmployee

    'Adujstment Form

    Private Sub frmAdminPayroll_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' The whole payroll list is bound only when no payroll was assigned through CrPayroll
            ' before the form loaded.
            If m_CrPayroll Is Nothing Then Me.PayRollsBindingSource.DataSource = Dramelio.Financial.Payrolls.PayRollCollection.GetPayrolls
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvPayrollPreview_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvPayrollPreview.CellClick
        ' RowIndex is -1 for header clicks, so only data rows in column 8 open the adjustment
        ' dialog.
        If e.ColumnIndex = 8 AndAlso e.RowIndex >= 0 Then
            AdjForm = New frmNumEntry()
            AdjForm.KeyPad1.ShowDot = True
            AdjForm.Text = "Enter Adjustment"
            ' Both buttons share BtnNegPos_Click, which tells them apart by text, so these texts
            ' must match the string checked there.
            Dim Btnminus As New POSButton()
            Dim btnplus As New POSButton()
            Btnminus.Text = "Mins (-)"
            btnplus.Text = "Plus (+)"
            btnplus.Dock = DockStyle.Fill
            Btnminus.Dock = DockStyle.Fill
            AddHandler btnplus.Click, AddressOf BtnNegPos_Click
            AddHandler Btnminus.Click, AddressOf BtnNegPos_Click
            AdjForm.tblPriceLists.Controls.Add(Btnminus)
            AdjForm.tblPriceLists.Controls.Add(btnplus)
            ' With Enter hidden, the typed value is applied only through the minus or plus button.
            AdjForm.KeyPad1.ShowEnter = False
            ' Captured before the modal ShowDialog, because the button handler runs while the
            ' dialog blocks this method.
            item = Me.gvPayrollPreview.Rows(e.RowIndex).DataBoundItem
            AdjForm.ShowDialog()

        End If
    End Sub

#Region "Properties"

    Public Property CrPayroll() As Payroll
        Get
            Return m_CrPayroll
        End Get
        Set(ByVal value As Payroll)
            m_CrPayroll = value
            ' A Nothing value is stored but leaves the current bindings in place.
            If value Is Nothing Then Exit Property
            PayRollsBindingSource.DataSource = value
            ' The designer's member is dropped under Mono while the list above holds only a type.
            EmployeesBindingSource.DataMember = "Employees"

            ' Called directly so the buttons, pages and hint match the current step as soon as a
            ' payroll is assigned.
            tbWizard_SelectedIndexChanged(Me.tbWizard, New System.EventArgs)
            PayCheckBtnColn.Text = "Pay Check"


        End Set
    End Property

#End Region

    ''' <summary>
    ''' The sign is chosen by the button text: a keypad value of 25 with minus stores -25, with plus
    ''' 25. ResetBindings(False) redraws the grid with the new value.
    ''' </summary>
    Public Sub BtnNegPos_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        If sender.text = "Mins (-)" Then

            item.Adjustment = AdjForm.KeyPad1.Value * -1

            EmployeesBindingSource.ResetBindings(False)


        Else

            item.Adjustment = AdjForm.KeyPad1.Value
            EmployeesBindingSource.ResetBindings(False)
        End If
        AdjForm.Dispose()

    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' The visible buttons keep the index in range: Back is hidden on step 0 and Next on step
        ' 2.
        Me.tbWizard.SelectedIndex += 1

    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Me.tbWizard.SelectedIndex -= 1

    End Sub

    Private Sub tbWizard_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbWizard.SelectedIndexChanged
        ' Cases 0 and 1 only set the layout; Case 2 also validates and processes the payroll.
        Select Case tbWizard.SelectedIndex
            Case 0
                Me.btnBack.Visible = False
                Me.btnNext.Visible = True
                TabPage2.Hide()
                TabPage3.Hide()
                TabPage1.Show()
                Me.btnNext.Text = "Next"

                lblHint.Text = "You can adjust the amount for any employee by clicking on the employee's adjustment cell."
                Me.btnSelBank.Visible = False
                Me.btnSelCash.Visible = False
            Case 1
                Me.btnBack.Visible = True
                Me.btnNext.Visible = True
                TabPage1.Hide()
                TabPage3.Hide()
                TabPage2.Show()
                Me.btnNext.Text = "Finaish"
                Me.lblHint.Text = "You can select the cash/check payment account by click on the selection buttons "
                Me.btnSelBank.Visible = True
                Me.btnSelCash.Visible = True
            Case 2
                Try
                    ' Re-read from the binding source, so the processed payroll is the one
                    ' currently selected even when Load bound the whole list.
                    m_CrPayroll = PayRollsBindingSource.Current
                    For Each item As PayRollEmployee In CrPayroll.Employees
                        ' An account ID of 0 means no account was chosen, so the wizard returns to
                        ' step 1 and nothing is processed.
                        If item.PaymentAccountID = 0 Then
                            GAMsgBox.ShowMsgbox("Please the payemnt account ", MsgBoxStyle.Critical)
                            Me.tbWizard.SelectedIndex -= 1
                            tbWizard_SelectedIndexChanged(sender, e)
                            Exit Sub
                        End If
                    Next
                    ' Runs only after every employee passed the account check. If it throws, the
                    ' catch shows the error and steps back.
                    CrPayroll.ProceedPayroll(Nothing)
                    Me.btnNext.Visible = False
                    Me.btnBack.Visible = True
                    TabPage1.Hide()
                    TabPage2.Hide()
                    TabPage3.Show()
                    Me.btnSelBank.Visible = False
                    Me.btnSelCash.Visible = False
                    GAMsgBox.ShowMsgbox("Payroll successfully applied ", MsgBoxStyle.Information)
                    Me.Dispose()
                Catch ex As Exception
                    GAMsgBox.ShowMsgbox(ex)
                    Me.tbWizard.SelectedIndex -= 1
                End Try
        End Select
    End Sub

    Private Sub gvPMT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvPMT.CellClick
        ' Header clicks (row -1) are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim item As PayRollEmployee = Me.gvPayrollPreview.Rows(e.RowIndex).DataBoundItem

        ' Column 2 sets the payment amount, column 4 marks payment by check, and column 5 marks
        ' cash.
        If e.ColumnIndex = 2 Then
            AdjForm = New frmNumEntry()
            AdjForm.KeyPad1.ShowDot = True
            AdjForm.Text = "Enter Payment Amount"
            Dim Btnminus As New POSButton()

            If AdjForm.ShowDialog = MsgBoxResult.Ok Then
                ' An amount above the total is rejected and the old amount kept: with a total of
                ' 500, entering 600 shows the message.
                If AdjForm.KeyPad1.Value > item.TotalAmount Then
                    GAMsgBox.ShowMsgbox("Payment Amount Cannot be More then the total amount", MsgBoxStyle.Critical)
                    AdjForm.Dispose()
                    Exit Sub
                End If
                item.PaymentAmount = AdjForm.KeyPad1.Value
                PayRollsBindingSource.ResetBindings(False)
            End If
            AdjForm.Dispose()


        ElseIf e.ColumnIndex = 4 Then
            item.PayByCheck = True
            PayRollsBindingSource.ResetBindings(False)
        ElseIf e.ColumnIndex = 5 Then
            item.PayByCheck = False
            PayRollsBindingSource.ResetBindings(False)
        End If

    End Sub

    ''' <summary>
    ''' The chosen safe box goes to every employee not paid by check. Cancelling leaves all accounts
    ''' unchanged.
    ''' </summary>
    Private Sub btnSelCash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelCash.Click

        Dim sel As New SelectorBLK

        sel.AdminMode = True
        sel.Type = SelectionListType.SafeBox

        If sel.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Uses the PayByCheck flags as they are now, so flags changed later keep the earlier
            ' account.
            For Each emp As PayRollEmployee In CrPayroll.Employees
                If emp.PayByCheck = False Then
                    emp.PaymentAccountID = sel.ItemID
                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' Counterpart of btnSelCash_Click: the chosen bank goes only to employees paid by check.
    ''' </summary>
    Private Sub btnSelBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelBank.Click
        Dim sel As New SelectorBLK

        sel.AdminMode = True
        sel.Type = SelectionListType.Bank

        If sel.ShowDialog() = Windows.Forms.DialogResult.OK Then
            For Each emp As PayRollEmployee In CrPayroll.Employees
                If emp.PayByCheck = True Then
                    emp.PaymentAccountID = sel.ItemID
                End If
            Next
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Moves the remove button into the grid's own controls so it floats over the grid. Dock is
        ' cleared so gvPayrollPreview_SizeChanged can place it.
        Me.btnRemoveEmployee.Parent.Controls.Remove(btnRemoveEmployee)
        Me.gvPayrollPreview.Controls.Add(btnRemoveEmployee)
        Me.btnRemoveEmployee.Dock = DockStyle.None


        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub btnRemoveEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveEmployee.Click
        Try
            Dim CrPayroll As Payroll = PayRollsBindingSource.Current


            ' Removes the currently selected employee, then resets both sources so the payroll and
            ' employee grids redraw. Errors are shown and leave the list as it was.
            Dim item As PayRollEmployee = EmployeesBindingSource.Current
            EmployeesBindingSource.RemoveAt(EmployeesBindingSource.IndexOf(item))
            PayRollsBindingSource.ResetBindings(False)
            EmployeesBindingSource.ResetBindings(False)


        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            Exit Sub
        End Try
    End Sub

    Private Sub gvPayrollPreview_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvPayrollPreview.SizeChanged
        ' Pins the button to the grid's bottom-right corner, 8 pixels in from the right. For a
        ' 600x300 grid and an 80x30 button, Top is 270 and Left is 512.
        Me.btnRemoveEmployee.Top = Me.gvPayrollPreview.Height - Me.btnRemoveEmployee.Height
        Me.btnRemoveEmployee.Left = Me.gvPayrollPreview.Width - Me.btnRemoveEmployee.Width - 8
    End Sub
End Class
