Imports Dramelio.Financial.Payrolls
Imports Dramelio.POS.Controls.Admin
Imports Xunit

''' <summary>
''' A payroll defined (PayrollBlk) and run (frmAdminPayroll) against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminPayrollTests

    <Fact>
    Public Sub TheChosenPayrollPaysTheHoursWorkedOnceAnAccountIsPicked()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim emp = AdminEmployeeTests.EmployeeWhoWorked()
                Dim def As New PayrollBlk
                Using f As Form = ShowOnForm(def)
                    Dim txt = AdminAccountingTests.Part(Of TextBox)(def, "txtName")
                    txt.Text = "weekly"
                    txt.DataBindings("Text").WriteValue()
                    def.PreformSaveClose(False)
                End Using
                PayRollCollection.SetEmployee(emp.ID, def.CrPayroll.PayrollID)

                Dim cash As Integer = AdminAccountingTests.NewAccount()
                Dim run As New frmAdminPayroll With {.CrPayroll = New Payroll(def.CrPayroll.PayrollID)}
                run.Show()
                Dim btnNext = AdminAccountingTests.Part(Of Control)(run, "btnNext")
                Raise(btnNext, "OnClick", EventArgs.Empty)
                ' No payment account picked yet: refused with a message, back on the payment page.
                AdminAccountingTests.AnswerNextMessage("OK")
                Raise(btnNext, "OnClick", EventArgs.Empty)
                Assert.Equal(1, AdminAccountingTests.Part(Of TabControl)(run, "tbWizard").SelectedIndex)

                AdminAccountingTests.PickInNextSelector(cash)
                Raise(AdminAccountingTests.Part(Of Control)(run, "btnSelCash"), "OnClick", EventArgs.Empty)
                AdminAccountingTests.AnswerNextMessage("OK")
                Raise(btnNext, "OnClick", EventArgs.Empty)
                Assert.True(run.IsDisposed)

                Dim paid = Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Value From PayrollPayments Where EmployeeID=@ID And PaymentAccount=@Acc",
                    New System.Data.IDataParameter() {New System.Data.SqlClient.SqlParameter("ID", emp.ID), New System.Data.SqlClient.SqlParameter("Acc", cash)}, Dramelio.Data.DataCon.ConnectionString)
                Assert.Equal(30D, CDec(paid))
            End Sub)
    End Sub
End Class
