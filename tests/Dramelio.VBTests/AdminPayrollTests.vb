Imports Dramelio.Financial.Payrolls
Imports Dramelio.POS.Controls.Admin
Imports Xunit

''' <summary>
''' A payroll defined (PayrollBlk) and run (frmAdminPayroll, from the employee center's payroll menu)
''' against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminPayrollTests

    ''' <summary>
    ''' The payroll definition is saved, and then it is run twice from the employee center's menu.
    ''' The first run pays by check with an adjustment of 20; the second pays cash with an
    ''' adjustment of 5. The test checks that both runs leave their own credit, and that the check
    ''' payment exists.
    ''' </summary>
    <Fact>
    Public Sub ANewPayrollPaysItsEmployeeTheHoursWorkedAndHisAdjustmentByCheckOnceTheAccountsArePicked()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim emp = AdminEmployeeTests.EmployeeWhoWorked()
                Dim def As New PayrollBlk
                Dim name As String = "weekly" & Guid.NewGuid.ToString("N").Substring(0, 6)
                Using f As Form = ShowOnForm(def)
                    Dim txt = AdminAccountingTests.Part(Of TextBox)(def, "txtName")
                    txt.Text = name
                    ' Setting Text in code does not commit the binding until validation, so
                    ' WriteValue pushes the name into the bound payroll before the save.
                    txt.DataBindings("Text").WriteValue()
                    def.PreformSaveClose(False)
                End Using

                Dim bank As Integer = AdminAccountingTests.NewAccount()
                Dim safe As Integer = AdminAccountingTests.NewSysAccount(Dramelio.Financial.Accounts.DefaultAccountType.SafeBoxAccount).AccountID
                Dim ran As Boolean
                ' Registered before the menu click that opens frmAdminPayroll. Each WhenShown
                ' handler is queued ahead of the action that shows its form.
                AdminAccountingTests.WhenShown(Of frmAdminPayroll)(
                    Sub(run)
                        ' An adjustment of 20 in the employee's Adj. cell of the preview.
                        Dim preview = AdminAccountingTests.Part(Of DataGridView)(run, "gvPayrollPreview")
                        Dim mine = preview.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, PayRollEmployee).EmployeeID = emp.ID)
                        AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.frmNumEntry)(Sub(n)
                                                                                                 n.KeyPad1.Value = 20D
                                                                                                 Raise(FindAll(Of Control)(n).First(Function(c) c.Text = "Plus (+)"), "OnClick", EventArgs.Empty)
                                                                                             End Sub)
                        ' Column 8 is the Adj. cell. The number-entry handler above types 20 and
                        ' presses Plus.
                        Raise(preview, "OnCellClick", New DataGridViewCellEventArgs(8, mine.Index))
                        Dim btnNext = AdminAccountingTests.Part(Of Control)(run, "btnNext")
                        ' The first Next moves from the preview to the payment page. The second
                        ' Next, with no account picked, is refused, and the wizard stays on tab
                        ' index 1.
                        Raise(btnNext, "OnClick", EventArgs.Empty)
                        ' No payment account picked yet: refused with a message, back on the payment page.
                        AdminAccountingTests.AnswerNextMessage("OK")
                        Raise(btnNext, "OnClick", EventArgs.Empty)
                        Assert.Equal(1, AdminAccountingTests.Part(Of TabControl)(run, "tbWizard").SelectedIndex)

                        ' The employee's row of the payment page: paid by check from the bank account.
                        Dim pmt = AdminAccountingTests.Part(Of DataGridView)(run, "gvPMT")
                        Dim row = pmt.Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, PayRollEmployee).EmployeeID = emp.ID)
                        ' Column 4 on this employee's row marks the check payment, which
                        ' btnSelBank then ties to the picked bank account.
                        Raise(pmt, "OnCellClick", New DataGridViewCellEventArgs(4, row.Index))
                        AdminAccountingTests.PickInNextSelector(bank)
                        Raise(AdminAccountingTests.Part(Of Control)(run, "btnSelBank"), "OnClick", EventArgs.Empty)
                        ' The other employees of the payroll are paid in cash from a safe.
                        AdminAccountingTests.PickInNextSelector(safe)
                        Raise(AdminAccountingTests.Part(Of Control)(run, "btnSelCash"), "OnClick", EventArgs.Empty)
                        AdminAccountingTests.AnswerNextMessage("OK")
                        Raise(btnNext, "OnClick", EventArgs.Empty)
                        ' Records whether the run closed or set a dialog result. The flag is
                        ' asserted after the Using block, which proves the handler actually ran to
                        ' the end.
                        ran = run.IsDisposed OrElse run.DialogResult <> DialogResult.None
                    End Sub)
                Dim center As New Dramelio.POS.Controls.EmpCenterBlk
                Using f As Form = ShowOnForm(center)
                    Dim menu = center.Controls.Find("Panel3", True).Single.ContextMenuStrip
                    Dim payrollMenu = menu.Items.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Payroll")
                    Dim proceed = payrollMenu.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "Proceed Payroll")
                    proceed.DropDownItems.OfType(Of ToolStripItem).Single(Function(i) i.Text = name).PerformClick()
                    ' The same item again, no restart (adj. 5, cash from the safe): its own entry, the first kept.
                    AdminAccountingTests.WhenShown(Of frmAdminPayroll)(
                        Sub(run)
                            Dim mine = AdminAccountingTests.Part(Of DataGridView)(run, "gvPayrollPreview").Rows.Cast(Of DataGridViewRow).Single(Function(r) DirectCast(r.DataBoundItem, PayRollEmployee).EmployeeID = emp.ID)
                            DirectCast(mine.DataBoundItem, PayRollEmployee).Adjustment = 5D
                            Raise(AdminAccountingTests.Part(Of Control)(run, "btnNext"), "OnClick", EventArgs.Empty)
                            ' This run uses column 5 instead of column 4, so the employee is paid
                            ' cash, from the safe.
                            Raise(AdminAccountingTests.Part(Of DataGridView)(run, "gvPMT"), "OnCellClick", New DataGridViewCellEventArgs(5, mine.Index))
                            AdminAccountingTests.PickInNextSelector(safe)
                            Raise(AdminAccountingTests.Part(Of Control)(run, "btnSelCash"), "OnClick", EventArgs.Empty)
                            AdminAccountingTests.AnswerNextMessage("OK")
                            Raise(AdminAccountingTests.Part(Of Control)(run, "btnNext"), "OnClick", EventArgs.Empty)
                        End Sub)
                    proceed.DropDownItems.OfType(Of ToolStripItem).Single(Function(i) i.Text = name).PerformClick()
                    Dim pay As New System.Data.DataTable
                    ' VariantID is the employee ID with the digit 1 appended; for example, ID 37
                    ' gives CInt("371") = 371. Ordering by EntryID puts the first run's credit
                    ' (50) before the second run's (5), so the second run added an entry and did
                    ' not overwrite the first.
                    Dramelio.Data.Tools.DbTools.Fill(pay, "Select Credit From Txns Where AccountID=@ID And VariantID=@V Order By EntryID", Dramelio.Data.DataCon.ConnectionString, {New System.Data.SqlClient.SqlParameter("ID", emp.ID), New System.Data.SqlClient.SqlParameter("V", CInt(emp.ID & "1"))})
                    Assert.Equal({50D, 5D}, pay.Rows.Cast(Of System.Data.DataRow).Select(Function(r) CDec(r(0))))
                End Using
                Assert.True(ran)

                ' Built by a function so each query gets new SqlParameter objects, because a
                ' SqlParameter cannot belong to two parameter collections.
                Dim args = Function() New System.Data.IDataParameter() {New System.Data.SqlClient.SqlParameter("ID", emp.ID), New System.Data.SqlClient.SqlParameter("Acc", bank)}
                ' CheckID > 0 limits the match to the payment made by check from the bank account.
                Dim paid = Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Value From PayrollPayments Where EmployeeID=@ID And PaymentAccount=@Acc And CheckID > 0", args(), Dramelio.Data.DataCon.ConnectionString)
                Assert.Equal(50D, CDec(paid))
                ' The check itself must run from the bank account to the employee's account, for
                ' the same 50.
                Dim check = Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Value From Checks Where ToAccount=@ID And FromAccount=@Acc", args(), Dramelio.Data.DataCon.ConnectionString)
                Assert.Equal(50D, CDec(check))
            End Sub)
    End Sub
End Class
