Imports Dramelio.Model.Employees
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.Security
Imports Xunit

''' <summary>
''' The employee panels of the admin center (007) against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminEmployeeTests

    ''' <summary>
    ''' A new employee paid 10 an hour who has worked three hours.
    ''' </summary>
    Friend Shared Function EmployeeWhoWorked() As Employee
        Dim emp As New Employee With {.Name = "ts" & Guid.NewGuid.ToString("N").Substring(0, 6), .HourlyRate = 10}
        emp.Save()
        emp.ClockIn()
        Dramelio.Data.Tools.DbTools.ExecuteNonQuery("Update EmployeesTimeSheet Set ClockIn=@In Where EmployeeID=@ID", Dramelio.Data.DataCon.ConnectionString,
            New System.Data.IDataParameter() {New System.Data.SqlClient.SqlParameter("In", Now.AddHours(-3)), New System.Data.SqlClient.SqlParameter("ID", emp.ID)})
        emp.ClockOut()
        Return emp
    End Function

    <Fact>
    Public Sub TimeSheetShowsTheHoursTheEmployeeWorked()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim emp As Employee = EmployeeWhoWorked()

                Dim viewer As New EmployeeTimeSheetViewer
                Using f As Form = ShowOnForm(viewer)
                    Dim opt = AdminAccountingTests.Part(Of Dramelio.POS.UI.ReporterOptionsV2)(viewer, "rptOption")
                    opt.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Interval
                    opt.StartDate = Today.AddDays(-1)
                    opt.EndDate = Today
                    ' The current business day: entries no business day holds yet.
                    AdminAccountingTests.Part(Of CheckBox)(viewer, "chkArch").Checked = True
                    AdminAccountingTests.Part(Of ComboBox)(viewer, "cboEmps").SelectedValue = emp.ID
                    Application.DoEvents()

                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(viewer, "gvTimeSheet")
                    Dim entry As EmployeeTimeEntry = DirectCast(Assert.Single(grid.Rows.Cast(Of DataGridViewRow)).DataBoundItem, EmployeeTimeEntry)
                    Assert.Equal(emp.ID, entry.EmployeeID)
                    Assert.Equal(3D, Math.Round(entry.TotalHours, 1))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ANewEmployeeGetsThePermissionTickedForHisRole()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A new employee from the employee editor.
                Dim eb As New Dramelio.POS.Controls.EmployeeBlock
                Using f As Form = ShowOnForm(eb)
                    Dim name = FindAll(Of Dramelio.POS.Controls.LabelTextBox)(eb).First(Function(t) t.Title = "Name:")
                    name.Text = "rl" & Guid.NewGuid.ToString("N").Substring(0, 6)
                    name.DataBindings("Text").WriteValue()
                    eb.PreformSaveClose(False)
                End Using
                Dim emp As Employee = eb.Employee
                Assert.True(emp.ID > 0)
                Dim role As New Role With {.RoleName = "cashiers", .Active = True}
                role.Save()
                role.RoleEmployees.Add(role.NewRoleObject(emp.ID, 0))
                role.Save()

                Dim blk As New EmployeeRole
                Using f As Form = ShowOnForm(blk)
                    blk.Role = New Role(role.RoleID)
                    AdminAccountingTests.Part(Of CheckBox)(blk, "chkAddItems").Checked = True
                    blk.PreformSaveClose(False)
                End Using
                Dim saved As New Employee(emp.ID, True)
                Assert.True(saved.IsAuthorized(ActionType.Add, "CaseItem"))
                Assert.False(saved.IsAuthorized(ActionType.delete, "CaseItem"))
            End Sub)
    End Sub
End Class
