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
        ' The GUID suffix keeps each run's employee name distinct in the shared database, and a
        ' fresh employee means the timesheet update below touches only this employee's single
        ' entry.
        Dim emp As New Employee With {.Name = "ts" & Guid.NewGuid.ToString("N").Substring(0, 6), .HourlyRate = 10}
        emp.Save()
        ' ClockIn must come first so there is a timesheet row to backdate. ClockOut comes after
        ' the update, so the entry runs from three hours ago to now and its TotalHours is about
        ' 3.0.
        emp.ClockIn()
        ' Every EmployeesTimeSheet row of this employee gets the backdated start. Being new, the
        ' employee has just the row ClockIn opened.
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

                ' The viewer lists timesheet entries filtered by the report options, the archive
                ' box and the employee combo.
                Dim viewer As New EmployeeTimeSheetViewer
                Using f As Form = ShowOnForm(viewer)
                    Dim opt = AdminAccountingTests.Part(Of Dramelio.POS.UI.ReporterOptionsV2)(viewer, "rptOption")
                    opt.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Interval
                    ' The range starts yesterday so that a clock-in backdated three hours still
                    ' falls inside it when the test runs shortly after midnight.
                    opt.StartDate = Today.AddDays(-1)
                    opt.EndDate = Today
                    ' The current business day: entries no business day holds yet.
                    AdminAccountingTests.Part(Of CheckBox)(viewer, "chkArch").Checked = True
                    AdminAccountingTests.Part(Of ComboBox)(viewer, "cboEmps").SelectedValue = emp.ID
                    ' Application.DoEvents runs the UI work queued by the option and selection
                    ' changes before the grid is read.
                    Application.DoEvents()

                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(viewer, "gvTimeSheet")
                    ' Assert.Single fails unless exactly one row is listed. The only entry this
                    ' new employee has is the one EmployeeWhoWorked made.
                    Dim entry As EmployeeTimeEntry = DirectCast(Assert.Single(grid.Rows.Cast(Of DataGridViewRow)).DataBoundItem, EmployeeTimeEntry)
                    Assert.Equal(emp.ID, entry.EmployeeID)
                    ' Rounding to one decimal absorbs the seconds between the backdated clock-in
                    ' and ClockOut. For example, 3.0003 hours rounds to 3.0.
                    Assert.Equal(3D, Math.Round(entry.TotalHours, 1))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AddEntryPutsEightHoursOnTheOpenDayWhichTheListShows()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' The new employee starts with no timesheet entries, so the one row expected later
                ' can only come from Add.
                Dim emp As New Employee With {.Name = "ae" & Guid.NewGuid.ToString("N").Substring(0, 6), .HourlyRate = 10}
                emp.Save()

                ' No business day picked: the list is the open day's.
                Dim viewer As New EmployeeTimeSheetViewer
                Using f As Form = ShowOnForm(viewer)
                    AdminAccountingTests.Part(Of ComboBox)(viewer, "cboEmps").SelectedValue = emp.ID
                    ' The handler is registered before the click that shows the picker. The Yes
                    ' answer is queued before the pick so that the confirmation after it is
                    ' answered. A Button tagged with the employee ID stands in for the clicked
                    ' employee.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.Controls.SelectorBLK)(Sub(sel)
                                                                                             AdminAccountingTests.AnswerNextMessage("Yes")
                                                                                             sel.butn_clicked(New Button With {.Tag = emp.ID}, EventArgs.Empty)
                                                                                         End Sub)
                    ' Add opens the employee picker handled above, and the picked employee gets
                    ' the new entry.
                    Raise(AdminAccountingTests.Part(Of Control)(viewer, "btnAdd"), "OnClick", EventArgs.Empty)

                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(viewer, "gvTimeSheet")
                    Dim entry As EmployeeTimeEntry = DirectCast(Assert.Single(grid.Rows.Cast(Of DataGridViewRow)).DataBoundItem, EmployeeTimeEntry)
                    Assert.Equal(8D, entry.TotalHours)
                    ' An ArchiveID of 0 means the entry is held by no business day yet, which
                    ' matches the open-day list shown when no day is picked.
                    Assert.Equal(0, entry.ArchiveID)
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
                    ' The name box is found by its Title rather than its control name.
                    Dim name = FindAll(Of Dramelio.POS.Controls.LabelTextBox)(eb).First(Function(t) t.Title = "Name:")
                    name.Text = "rl" & Guid.NewGuid.ToString("N").Substring(0, 6)
                    ' WriteValue pushes the typed text into the bound employee now. Setting Text
                    ' in code does not validate the box, so without this the save would not see
                    ' the name.
                    name.DataBindings("Text").WriteValue()
                    eb.PreformSaveClose(False)
                End Using
                ' The editor keeps the employee it saved. An ID above 0 shows the save stored it.
                Dim emp As Employee = eb.Employee
                Assert.True(emp.ID > 0)

                ' A new role in the role editor, given to the employee with its Assign Employee.
                Dim blk As New EmployeeRole
                Using f As Form = ShowOnForm(blk)
                    blk.Role = New Role()
                    blk.Title = "cashiers"
                    ' The pick is queued before Assign Employee opens its selector, so the
                    ' selector picks this employee.
                    AdminAccountingTests.PickInNextSelector(emp.ID)
                    Raise(AdminAccountingTests.Part(Of Control)(blk, "btnAssignEmployee"), "OnClick", EventArgs.Empty)
                    ' Only Add Items is ticked. So the saved employee may add CaseItem but not
                    ' delete it, as the two asserts below check.
                    AdminAccountingTests.Part(Of CheckBox)(blk, "chkAddItems").Checked = True
                    blk.PreformSaveClose(False)
                End Using
                ' A new Employee loaded by ID reads the role and its permissions back from the
                ' database, not from the editor's object.
                Dim saved As New Employee(emp.ID, True)
                Assert.True(saved.IsAuthorized(ActionType.Add, "CaseItem"))
                Assert.False(saved.IsAuthorized(ActionType.delete, "CaseItem"))
            End Sub)
    End Sub
    <Fact>
    Public Sub ARoleLoadedAfterAnotherShowsNoneOfTheOtherRolesTicks()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim blk As New EmployeeRole
                Using f As Form = ShowOnForm(blk)
                    ' Ticking OPCloseDays on one role and then assigning another to the same block
                    ' checks that the second role's load clears the first role's ticks.
                    blk.Role = New Role()
                    AdminAccountingTests.Part(Of CheckBox)(blk, "OPCloseDays").Checked = True
                    blk.Role = New Role()
                    Assert.False(AdminAccountingTests.Part(Of CheckBox)(blk, "OPCloseDays").Checked)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmployeeWithoutTheCardRightFindsVoidAndSettleOffInTheCardLog()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A five-digit random code, 10000 to 99999, serves as this employee's login code.
                Dim code As String = CStr(New Random().Next(10000, 99999))
                Call New Employee With {.Name = "cv" & code, .Code = code}.Save()
                ' The employee is logged in with no role, so the card log opens under a user
                ' without the card right.
                Employee.AuthnicateUser(code)
                Using f As Form = ShowOnForm(New CCtxnLog)
                    Assert.False(AdminAccountingTests.Part(Of Control)(f, "btnVoid").Enabled)
                    Assert.False(AdminAccountingTests.Part(Of Control)(f, "btnSettle").Enabled)
                End Using
            End Sub)
    End Sub
    ''' <summary>
    ''' The item IDs a picker lists, once loaded.
    ''' </summary>
    Friend Shared Function Listed(ByVal sel As Dramelio.POS.Controls.SelectorBLK) As List(Of Object)
        ' LoadControls fills the picker with one control per item, each tagged with its item ID.
        ' It is called here so the list does not depend on when the picker loads on its own.
        sel.LoadControls()
        Return sel.Controls.Cast(Of Control).Select(Function(c) c.Tag).ToList
    End Function

    <Fact>
    Public Sub EmployeePickersAndTaskAssigneesListTheActiveEmployees()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim active As New Employee With {.Name = "pa" & Guid.NewGuid.ToString("N").Substring(0, 6)}
                active.Save()
                ' The inactive employee is saved alongside the active one, so the asserts can show
                ' the lists leave it out.
                Dim gone As New Employee With {.Name = "pg" & Guid.NewGuid.ToString("N").Substring(0, 6), .Active = False}
                gone.Save()
                Dim sel As New Dramelio.POS.Controls.SelectorBLK With {.Type = Dramelio.POS.UI.SelectionListType.Employee}
                Dim task As New Dramelio.POS.Controls.Admin.UI.TaskEditBlock
                Using f As Form = ShowOnForm(sel, task)
                    Dim ids = Listed(sel)
                    ' The tags are Objects, so the ID is boxed, and Contains compares the boxed
                    ' integers by value.
                    Assert.Contains(CObj(active.ID), ids)
                    Assert.DoesNotContain(CObj(gone.ID), ids)
                    ' The assignee combo is bound to an EmployeeCollection; its IDs are compared
                    ' with the two employees.
                    Dim assignees = DirectCast(AdminAccountingTests.Part(Of Dramelio.POS.Controls.LabelComboBox)(task, "cboAssignedTo").Combo.DataSource, EmployeeCollection).Cast(Of Employee).Select(Function(x) x.ID).ToList
                    Assert.Contains(active.ID, assignees)
                    Assert.DoesNotContain(gone.ID, assignees)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmployeeWhoseRoleLacksTheAdminRightIsRefusedTheAdminCenter()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim code As String = CStr(New Random().Next(10000, 99999))
                Dim emp As New Employee With {.Name = "na" & code, .Code = code}
                emp.Save()
                Employee.AuthnicateUser(code)
                Dim nav As New PRINOZO.RightNavigator
                ' BuildInterface makes the navigator's buttons. The Admin button is then sought
                ' among the children of its first child control.
                nav.BuildInterface()
                Dim shown As String = Nothing
                ' Read before the box is answered (both wait for the box's modal loop).
                Dim t As New Timer With {.Interval = 100}
                AddHandler t.Tick, Sub()
                                       t.Stop()
                                       shown = Dramelio.POS.UI.Forms.GAMsgBox.this.Message
                                   End Sub
                t.Start()
                AdminAccountingTests.AnswerNextMessage("OK")
                Raise(nav.Controls(0).Controls.Cast(Of Control).Single(Function(b) b.Text = "Admin"), "OnClick", EventArgs.Empty)
                ' The refusal is checked by the words of the shown message, since the click itself
                ' returns nothing.
                Assert.Contains("not authorized", shown)
            End Sub)
    End Sub

    <Fact>
    Public Sub AMessageTypedToAnEmployeeByNameIsReadFromHisHomeInbox()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim code As String = CStr(New Random().Next(10000, 99999))
                Dim emp As New Employee With {.Name = "mr" & code, .Code = code}
                emp.Save()
                Dim compose As New Dramelio.POS.Controls.MessageControl
                Using f As Form = ShowOnForm(compose)
                    ' The recipient is given by employee name, and the compose control resolves it
                    ' to the employee the inbox is read for.
                    AdminAccountingTests.Part(Of TextBox)(compose, "txtTo").Text = emp.Name
                    AdminAccountingTests.Part(Of TextBox)(compose, "txtSubject").Text = "Shift change"
                    compose.PreformSaveClose(False)
                End Using
                ' The message is first checked in the database as new for this employee, before
                ' any UI reads it.
                Dim inbox = Dramelio.Messageing.MessageCollection.GetNewMessages(emp.ID)
                Assert.Contains("Shift change", inbox.Cast(Of Dramelio.Messageing.Message).Select(Function(m) m.Subject))

                ' The employee, who has no admin right, opens it from the home screen's inbox.
                Employee.AuthnicateUser(code)
                Dim nav As New PRINOZO.RightNavigator
                Using f As Form = ShowOnForm(nav)
                    nav.BuildInterface()
                    Dim btn = FindAll(Of Dramelio.POS.Controls.InboxButton)(nav).Single
                    ' The inbox button's text carries the count of unread messages, here the
                    ' single one sent above.
                    Assert.Equal("Inbox (1)", btn.Text)
                    Dim shown As String = Nothing
                    ' The handler reads the opened message's subject, then disposes its form so
                    ' the click returns.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.Controls.MessageControl)(Sub(m)
                                                                                                shown = AdminAccountingTests.Part(Of TextBox)(m, "txtSubject").Text
                                                                                                m.ParentForm.Dispose()
                                                                                            End Sub)
                    Raise(btn, "OnClick", EventArgs.Empty)
                    Assert.Equal("Shift change", shown)
                    ' After reading, the button drops its count, and the database count of new
                    ' messages is 0.
                    Assert.Equal("Inbox", btn.Text)
                End Using
                Assert.Equal(0, Dramelio.Messageing.MessageCollection.GetNewMessagesCount(emp.ID))
            End Sub)
    End Sub

    <Fact>
    Public Sub ALoginIsInTheActivityLogWhichListsTheEmployeePickedInItsFilterAlone()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim code As String = CStr(New Random().Next(10000, 99999))
                Dim emp As New Employee With {.Name = "lg" & code, .Code = code}
                emp.Save()
                Employee.AuthnicateUser(code)
                ' The log is written in the background, some ten seconds after the action.
                Dim logged = Function() CInt(Dramelio.Data.Tools.DbTools.ExecuteScaller("Select Count(*) From LogActions Where UserID=@ID",
                    New System.Data.IDataParameter() {New System.Data.SqlClient.SqlParameter("ID", emp.ID)}, Dramelio.Data.DataCon.ConnectionString))
                ' The 15-second deadline exceeds the background delay. The loop stops at the first
                ' logged row or at the deadline, and a missing row then shows as a failed assert
                ' below.
                Dim until As Date = Now.AddSeconds(15)
                While logged() = 0 AndAlso Now < until
                    Threading.Thread.Sleep(500)
                End While
                Dim viewer As New UserLogViewer
                Using f As Form = ShowOnForm(viewer)
                    Dim opt = AdminAccountingTests.Part(Of Dramelio.POS.UI.ReporterOptions)(viewer, "ReporterOptions1")
                    opt.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Interval
                    ' The range runs from yesterday to tomorrow, so the login just made is inside
                    ' it whatever the hour.
                    opt.StartDate = Today.AddDays(-1)
                    opt.EndDate = Today.AddDays(1)
                    ' The action filter is chosen by the enum's name, as the combo lists it.
                    AdminAccountingTests.Part(Of ComboBox)(viewer, "cboActionType").SelectedItem = ActionType.LogIn.ToString
                    Application.DoEvents()
                    ' rows is a deferred query over the grid's Rows. Each assert re-reads it, so
                    ' after the employee filter below the same variable sees the refiltered grid.
                    Dim rows = AdminAccountingTests.Part(Of DataGridView)(viewer, "gvLog").Rows.Cast(Of DataGridViewRow)
                    Assert.Contains(rows, Function(r) CStr(r.Cells(1).Value) = emp.Name AndAlso CStr(r.Cells(2).Value) = "LogIn")
                    ' Rows of other users must be listed before filtering. Otherwise the later
                    ' Assert.All would not show that the employee filter narrowed anything.
                    Assert.Contains(rows, Function(r) CStr(r.Cells(1).Value) <> emp.Name)
                    AdminAccountingTests.Part(Of ComboBox)(viewer, "cboEmployees").SelectedValue = emp.ID
                    Application.DoEvents()
                    ' Assert.All passes on an empty list, so NotEmpty is needed for it to mean
                    ' anything.
                    Assert.NotEmpty(rows)
                    Assert.All(rows, Sub(r) Assert.Equal(emp.Name, CStr(r.Cells(1).Value)))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub EachCommissionPlanListsItsOwnEmployees()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A percentage expense type for all table types gives both commission plans below
                ' a type to hang on.
                Dim type As New Dramelio.Order.Expenses.CaseExpenseType With {.Title = "gc" & Guid.NewGuid.ToString("N").Substring(0, 6), .ExpenseCalcType = Dramelio.Inventory.CalculationType.Precentage, .TableTypes = Dramelio.Order.Expenses.ApplyTableType.All}
                type.Save()
                Dim emp As New Employee With {.Name = "gc" & Guid.NewGuid.ToString("N").Substring(0, 6)}
                emp.Save()
                Dim withEmp As New Dramelio.Model.Employees.Commissions.GlobalComission With {.ExpenseTypeID = type.CaseExpenseTypeID, .Factor = 5}
                ' The plan is saved, given the employee, and saved again, so the database link
                ' exists when the panel loads.
                withEmp.Save()
                withEmp.AddEmployee(emp.ID)
                withEmp.Save()
                Dim without As New Dramelio.Model.Employees.Commissions.GlobalComission With {.ExpenseTypeID = type.CaseExpenseTypeID, .Factor = 2}
                ' The second plan, with factor 2, gets no employees.
                without.Save()
                Dim panel As New GlobalComissionBLK
                Using f As Form = ShowOnForm(panel)
                    Dim plans = AdminAccountingTests.Part(Of DataGridView)(panel, "gvCommissions")
                    ' The employee rows are a deferred query, so each assert reads the employee
                    ' grid as the last pick left it.
                    Dim emps = AdminAccountingTests.Part(Of DataGridView)(panel, "gvEmps").Rows.Cast(Of DataGridViewRow)
                    ' Setting CurrentCell to the row bound to the plan moves the plans grid's
                    ' current row. That is what makes the employee grid show the plan's employees.
                    Dim pick = Sub(plan As Dramelio.Model.Employees.Commissions.GlobalComission) plans.CurrentCell = plans.Rows.Cast(Of DataGridViewRow).First(
                        Function(r) DirectCast(r.DataBoundItem, Dramelio.Model.Employees.Commissions.GlobalComission).GlobalComissionID = plan.GlobalComissionID).Cells(0)
                    pick(withEmp)
                    Assert.Equal(emp.Name, CStr(Assert.Single(emps).Cells(0).Value))
                    ' Under Mono a plan with no employees kept showing the last plan's.
                    pick(without)
                    Assert.Empty(emps)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AfterAnAdjustmentTheActiveListIsLoadedAgainAndLeftOutOfLoading()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim center As New Dramelio.POS.Controls.EmpCenterBlk
                Using f As Form = ShowOnForm(center)
                    Dim active = AdminAccountingTests.Part(Of Dramelio.POS.UI.POSDataGrid)(center, "gvBalances")
                    ' As an adjustment or a check refreshes the center.
                    center.RefreshReports()
                    Dim until As Date = Now.AddSeconds(20)
                    While active.IsLoadingMode AndAlso Now < until
                        Application.DoEvents()
                        Threading.Thread.Sleep(50)
                    End While
                    ' Once the load has finished, the grid must have left loading mode rather than
                    ' staying marked as loading.
                    Assert.False(active.IsLoadingMode)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAdjustmentTheDatabaseRefusesIsShownAsFailed()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim emp As New Employee With {.Name = "aj" & Guid.NewGuid.ToString("N").Substring(0, 6)}
                emp.Save()
                ' A database server that is not there: a port that no one listens on.
                Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                free.Start()
                Dim refusing As New System.Data.SqlClient.SqlConnectionStringBuilder(Dramelio.Data.DataCon.ConnectionString) With {
                    .DataSource = "127.0.0.1," & CType(free.LocalEndpoint, Net.IPEndPoint).Port, .ConnectTimeout = 2}
                free.Stop()
                Dim center As New Dramelio.POS.Controls.EmpCenterBlk
                Using f As Form = ShowOnForm(center)
                    Dim clockedIn = AdminAccountingTests.Part(Of Dramelio.POS.UI.POSDataGrid)(center, "gvclockedin")
                    ' The center's first load runs to its end on the good connection string,
                    ' before the string is swapped below.
                    AdminReportTests.WaitFor(Function() Not clockedIn.IsLoadingMode)
                    ' The adjustment acts on the employee set in the detail block.
                    AdminAccountingTests.Part(Of Dramelio.POS.Controls.Admin.EmployeeDetailReportsBlock)(center, "EmpDetail").Employee = emp
                    ' Both Add and Subtract are tried, and each must report its own failure.
                    For Each choice In {"Add", "Subtract"}
                        Dim shown As String = Nothing
                        AdminAccountingTests.WhenShown(Of Dramelio.POS.UI.Forms.frmNumEntry)(
                            Sub(ne)
                                ' The amount is 5, entered in the number pad before the choice is
                                ' clicked.
                                ne.KeyPad1.Value = 5D
                                ' The message box that the failure shows is read and answered.
                                Dim box As New Timer With {.Interval = 100}
                                AddHandler box.Tick, Sub()
                                                         If Not Dramelio.POS.UI.Forms.GAMsgBox.this.Visible Then Exit Sub
                                                         box.Stop()
                                                         shown = Dramelio.POS.UI.Forms.GAMsgBox.this.Message
                                                         Raise(FindAll(Of Dramelio.Controls.gButton)(Dramelio.POS.UI.Forms.GAMsgBox.this).First(Function(b) b.Visible AndAlso b.Text.Trim.Equals("OK", StringComparison.OrdinalIgnoreCase)), "OnClick", EventArgs.Empty)
                                                     End Sub
                                box.Start()
                                Dim good As String = Dramelio.Data.DataCon.ConnectionString
                                ' The refusing string is set only around the click. Finally
                                ' restores the good one even if the click throws, so the center
                                ' and later tests keep a working database.
                                Dramelio.Data.DataCon.ConnectionString = refusing.ConnectionString
                                Try
                                    Raise(FindAll(Of Dramelio.POS.UI.POSButton)(ne).Single(Function(b) b.Text = choice), "OnClick", EventArgs.Empty)
                                Finally
                                    Dramelio.Data.DataCon.ConnectionString = good
                                    box.Dispose()
                                End Try
                                ' Cancel closes the number entry once the choice has run.
                                ne.DialogResult = DialogResult.Cancel
                            End Sub)
                        ' Adjust opens the number entry handled above, which fails the adjustment
                        ' against the refusing server.
                        Raise(AdminAccountingTests.Part(Of Control)(center, "btnAdjust"), "OnClick", EventArgs.Empty)
                        Assert.False(String.IsNullOrEmpty(shown), choice & ": the adjustment failed and nothing said so")
                    Next
                End Using
            End Sub)
    End Sub
End Class
