Imports Dramelio.Catalog
Imports Dramelio.POS.Controls.Admin
Imports Xunit

''' <summary>
''' A report defined in the report editor (007), listed and run, against the SQL Server stand-in.
''' </summary>
<Collection("db")>
Public Class AdminReportTests

    ''' <summary>
    ''' Setting Text alone leaves the bound object unchanged until the box loses focus, which never
    ''' happens here, so WriteValue pushes the value into the binding at once. The box must already
    ''' have a binding on Text; otherwise the lookup yields Nothing and the call throws.
    ''' </summary>
    Private Shared Sub Type(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        box.DataBindings("Text").WriteValue()
    End Sub

    ''' <summary>
    ''' Polls the condition and pumps the UI message queue between checks, so work that background
    ''' threads post back to the UI thread can run while the test waits. It gives up after 10
    ''' seconds.
    ''' </summary>
    Friend Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(10)
        While Not done() AndAlso Now < until
            Application.DoEvents()
        End While
        ' The loop also ends on timeout, so the condition is checked once more here. A condition
        ' that turns true right at the deadline still passes.
        Assert.True(done(), "Not done within 10 s")
    End Sub

    ''' <summary>
    ''' The report is defined and saved in the editor, previewed twice, and then looked up in the
    ''' reports list by its title.
    ''' </summary>
    <Fact>
    Public Sub ADefinedReportIsListedAndRunsWithItsParameter()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim item As New LineItem With {.Name = "rp" & Guid.NewGuid.ToString("N").Substring(0, 6), .BasePrice = 7, .Type = LineItemType.NonInventoryItem}
                item.Save()
                ' The title carries the item's random name, so only this run's report matches it
                ' in the shared database, even across repeated runs.
                Dim title As String = "Price of " & item.Name

                Dim ed As New ReportEditor(0)
                Using f As Form = ShowOnForm(ed)
                    Type(AdminAccountingTests.Part(Of TextBox)(ed, "PosTextBox1"), title)
                    ' The query has a single parameter, @ItemName. It stays unset until the
                    ' parameter grid is filled in after the first preview.
                    Type(AdminAccountingTests.Part(Of TextBox)(ed, "PosTextBox2"), "Select Name, BasePrice From LineItems Where Name = @ItemName")
                    ' The report must be saved before the preview, and before the reports list is
                    ' opened at the end.
                    ed.PreformSaveClose(False)

                    ' The first run finds the report's parameters; the second runs it with the value given.
                    ' Each run has a thread of its own, done once it has shown the totals.
                    Dim dg = AdminAccountingTests.Part(Of DataGridView)(ed, "dg")
                    ' Each run binds a new source to the totals grid, so a change of source marks
                    ' the end of that run.
                    Dim totals = AdminAccountingTests.Part(Of DataGridView)(ed, "gvTotals")
                    ' Remembers the totals source, clicks Preview, then waits until a different
                    ' source is bound. If a run ever rebound the same object, the wait would time
                    ' out and fail after 10 s.
                    Dim preview = Sub()
                                      Dim shown = totals.DataSource
                                      Raise(AdminAccountingTests.Part(Of Control)(ed, "btnPreview"), "OnClick", EventArgs.Empty)
                                      WaitFor(Function() totals.DataSource IsNot shown)
                                  End Sub
                    preview()
                    ' The first run left one row per parameter in the parameter grid. Cell 1 of
                    ' row 0 is the value of @ItemName, so the second run selects only this item.
                    DirectCast(AdminAccountingTests.Part(Of DataGridView)(ed, "dgParms").DataSource, DataTable).Rows(0)(1) = item.Name
                    preview()
                    ' The query selects Name and BasePrice, so cell 1 is the item's BasePrice of
                    ' 7. Assert.Single also fails if the name matched more than one row.
                    Assert.Equal(7D, CDec(Assert.Single(dg.Rows.Cast(Of DataGridViewRow)).Cells(1).Value))
                End Using

                Dim list As New ReportsList
                Using f As Form = ShowOnForm(list)
                    ' The list must show exactly one report with this title; none or two both
                    ' fail.
                    Assert.Single(AdminAccountingTests.Part(Of DataGridView)(list, "PosDataGrid1").Rows.Cast(Of DataGridViewRow).Where(Function(r) DirectCast(r.DataBoundItem, Dramelio.Reports.Report).ReportTitle = title))
                End Using
            End Sub)
    End Sub

    ''' <summary>
    ''' The daily summary's closed tickets as shown: Tickets then Sales, each in the Total column and
    ''' in the column of the first table type.
    ''' </summary>
    Private Shared Function ClosedToday(ByVal grid As DataGridView) As Decimal()
        ' Flattens the rows into pairs of cell 1 and cell 2 in row order. With the Tickets and
        ' Sales rows this gives {tickets total, tickets first type, sales total, sales first
        ' type}. Val reads the leading number of the text and returns 0 for empty or non-numeric
        ' cells, so a blank cell doesn't throw.
        Return grid.Rows.Cast(Of DataGridViewRow).SelectMany(Function(r) {CDec(Val(r.Cells(1).Value)), CDec(Val(r.Cells(2).Value))}).ToArray
    End Function

    ''' <summary>The daily summary's employee tab: the logged-in employee's guests, net total and card payments (C.Card).</summary>
    Private Shared Function EmployeeToday(ByVal home As Control) As Decimal()
        Dim grid = AdminAccountingTests.Part(Of DataGridView)(home, "gvEmp")
        ' Picks the row whose theType equals the logged-in user's ID. SingleOrDefault throws if
        ' two rows match.
        Dim o = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) DirectCast(r.DataBoundItem, Dramelio.Templates.ItemObject)).SingleOrDefault(Function(x) CInt(x.theType) = Dramelio.Common.Services.CurrentUser.ID)
        ' When the employee has no row yet, zeros are returned, so the later sums still work from
        ' a baseline of 0.
        Return If(o Is Nothing, {0D, 0D, 0D}, {CDec(Val(o.theValue)), CDec(Val(o.theValue5)), CDec(Val(o.theValue7))})
    End Function

    <Fact>
    Public Sub TheDailySummaryAndItsEmployeeTabCountTicketsClosedTodayWithTheirSales()
        OnUiThread(Sub()
                QuickBooksSyncTests.UseDatabaseWithCharges()
                Dim item As New LineItem With {.Name = "ds" & Guid.NewGuid.ToString("N").Substring(0, 6), .BasePrice = 7, .Type = LineItemType.NonInventoryItem}
                item.Save()
                Dim home As New Dramelio.POS.Controls.Admin.UI.AdminHomeBLK
                Using f As Form = ShowOnForm(home)
                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(home, "gvClosedTables")
                    home.RefreshReports()
                    ' RefreshReports fills the grid asynchronously, so the baseline is read only
                    ' once both rows, Tickets and Sales, are there.
                    WaitFor(Function() grid.Rows.Count = 2)
                    Dim before = ClosedToday(grid)
                    Dim tabs = AdminAccountingTests.Part(Of TabControl)(home, "FlatTabControl1")
                    ' The employee tab is shown so its baseline can be read. The tab is selected
                    ' again before the final check.
                    tabs.SelectedIndex = 1
                    Dim empBefore = EmployeeToday(home)

                    ' The table gets the first report table type, so its tickets are counted in
                    ' column 2, the first type's column, as well as in Total.
                    Dim tbl As New Dramelio.POS.Tables.Table With {.Name = item.Name, .TableType = Dramelio.POS.Reporting.POSReporter.GetReportTableTypes().First}
                    tbl.Save()
                    For Each qty As Integer In {2, 3}
                        ' The first argument is the guest count: 2 + 3 = 5 guests, matching the +5
                        ' expected on the employee tab.
                        Dim ticket = Dramelio.POS.Tables.Table.GetNewJob(qty, tbl.TableID, 0, tbl.TableType, Nothing)
                        ' At 14 each, the tickets come to 2 × 14 = 28 and 3 × 14 = 42, which is 70
                        ' in sales.
                        ticket.Items.Add(item.ID, 0, qty, 14D, False, 0)
                        ticket.CheckCharges()
                        ' The first check is paid with the payment screen's Credit Card option.
                        If qty = 2 Then ticket.AppliedPayments.Add(New Dramelio.Payments.CasePayment(ticket) With {.CaseID = ticket.ID, .Amount = 28D, .PaymentOptionID = Dramelio.Payments.PaymentOptionCollection.GetPaymentOption(Dramelio.Payments.PaymentOptionType.CreditCard).PaymentOptionID})
                        ticket.Save()
                        ' The ticket is saved first and then closed, since the summary counts
                        ' closed tickets.
                        ticket.SetStatus(Dramelio.Order.CaseStatus.Closed)
                    Next

                    tabs.SelectedIndex = 0
                    home.RefreshReports()
                    ' The refresh runs in the background, so the test waits for the Tickets total
                    ' to move off its baseline before comparing.
                    WaitFor(Function() ClosedToday(grid)(0) <> before(0))
                    ' Two tickets and 70 in sales are added, both in Total and in the first type's
                    ' column.
                    Assert.Equal({before(0) + 2, before(1) + 2, before(2) + 70, before(3) + 70}, ClosedToday(grid))
                    ' Confirms that column 1 is Total, which the cell order used by ClosedToday
                    ' depends on.
                    Assert.Equal("Total", grid.Columns(1).HeaderText)
                    tabs.SelectedIndex = 1
                    ' Guests rise by 5 and the net total by 70, but card payments rise by only 28,
                    ' since only the first ticket was paid by card.
                    Assert.Equal({empBefore(0) + 5, empBefore(1) + 70, empBefore(2) + 28}, EmployeeToday(home))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSummaryTabsAreHiddenFromAUserWhoLogsInWithoutTheReportRight()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A random five-digit code keeps this employee apart from those of earlier runs.
                ' The employee is saved with no rights set.
                Dim code As String = CStr(New Random().Next(10000, 99999))
                Call New Dramelio.Model.Employees.Employee With {.Name = "nr" & code, .Code = code}.Save()
                Dim home As New Dramelio.POS.Controls.Admin.UI.AdminHomeBLK
                Using f As Form = ShowOnForm(home)
                    Dim tabs = AdminAccountingTests.Part(Of TabControl)(home, "FlatTabControl1")
                    Try
                        ' The user with code "1" has the report right, so the tabs are visible
                        ' while that user is logged in.
                        Dramelio.Model.Employees.Employee.AuthnicateUser("1")
                        Assert.True(tabs.Visible)
                        Dramelio.Model.Employees.Employee.AuthnicateUser(code)
                        Assert.False(tabs.Visible)
                    Finally
                        ' Logs that user back in even when an assertion fails, so the tests that
                        ' follow don't run as the user without rights.
                        Dramelio.Model.Employees.Employee.AuthnicateUser("1")
                    End Try
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub TheItemsReportOfTodayCountsTheItemsSentOnTheOpenDay()
        OnUiThread(Sub()
                QuickBooksSyncTests.UseDatabaseWithCharges()
                Dim item As New LineItem With {.Name = "ir" & Guid.NewGuid.ToString("N").Substring(0, 6), .BasePrice = 7, .Type = LineItemType.NonInventoryItem}
                item.Save()
                Dim tbl As New Dramelio.POS.Tables.Table With {.Name = item.Name, .TableType = Dramelio.POS.Reporting.POSReporter.GetReportTableTypes().First}
                tbl.Save()
                ' The ticket has two guests. It is saved but never closed.
                Dim ticket = Dramelio.POS.Tables.Table.GetNewJob(2, tbl.TableID, 0, tbl.TableType, Nothing)
                ' A line tapped on the order screen before it is sent is kept held (ItemStatus 2).
                ticket.Items.Add(item.ID, 0, 2, 7D, False, 0).Status = Dramelio.Common.ObjectStatus.Hold
                ticket.Save()

                Dim rep As New ItemsReportBlk With {.ItemsReportType = Dramelio.Reports.ReportType.SalesbyItems}
                Using f As Form = ShowOnForm(rep)
                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(rep, "GaDataGrid1")
                    ' All rows: the other tests' sales of the days asked are reported too.
                    rep.Options.MaxReturn = 100000
                    ' Runs the search again on each call and returns the item's {SalesQty, Value},
                    ' or zeros when the item has no row. SingleOrDefault throws if the item
                    ' appears twice.
                    Dim Line = Function()
                                   rep.Options.PreformSearch()
                                   Dim l = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) DirectCast(r.DataBoundItem, Dramelio.Reports.ItemAnalysisItem)).SingleOrDefault(Function(i) i.ItemID = item.ID)
                                   Return If(l Is Nothing, {0D, 0D}, {l.SalesQty, l.Value})
                               End Function
                    ' With the default options, the held line counts 2 × 7 = 14.
                    Assert.Equal({2D, 14D}, Line())
                    ' A period reports the dates picked: one that ended yesterday has none of today's sales.
                    rep.Options.Type = Dramelio.POS.UI.ReporterOptions.OptionType.Period
                    ' A period of three days back to one day back leaves today out, so the item
                    ' has no row.
                    rep.Options.StartDate = Today.AddDays(-3)
                    rep.Options.EndDate = Today.AddDays(-1)
                    Assert.Equal({0D, 0D}, Line())
                    ' Moving the end to today brings the same sale back into the period.
                    rep.Options.EndDate = Today
                    Assert.Equal({2D, 14D}, Line())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub TheDashboardsSalesSummaryTileShowsItsReport()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim dash As New Dramelio.POS.Controls.Admin.UI.DashBoardBlock
                Using f As Form = ShowOnForm(dash)
                    Dim grid = AdminAccountingTests.Part(Of Dramelio.POS.Controls.Admin.UI.GridDashBlock)(dash, "GridDashBlock11").Grid
                    ' The summary tile's columns must be bound, in order, to Tickets, Guests and
                    ' Sales.
                    Assert.Equal({"Tickets", "Guests", "Sales"}, grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.DataPropertyName))
                    Assert.Single(grid.Rows.Cast(Of DataGridViewRow))
                    Assert.Equal("Best Selling Items", AdminAccountingTests.Part(Of Control)(AdminAccountingTests.Part(Of Control)(dash, "GridDashBlock2"), "lblTitle").Text)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ADateChartOfAFewDaysSpansThoseDaysAndADayEachSide()
        OnUiThread(Sub()
                ' Sales of three days, as the dashboard's sales by day tile, a chart of items and a
                ' line of day numbers plot them.
                Dim first As Date = #12/14/2026#
                ' Three sources hold the same three days: days has BusinessDate as a Date, line
                ' has the day already converted to the chart's double axis value, and items carry
                ' the date on each object.
                Dim days As New DataTable, line As New DataTable
                days.Columns.Add("Tickets", GetType(Integer)) : days.Columns.Add("Sales", GetType(Decimal)) : days.Columns.Add("BusinessDate", GetType(Date))
                line.Columns.Add("Day", GetType(Double)) : line.Columns.Add("Sales", GetType(Double))
                Dim items As New Dramelio.Templates.ItemObjects
                For d = 0 To 2
                    ' Each day has one ticket, and sales of 10, 20 and 30.
                    days.Rows.Add(1, 10D * (d + 1), first.AddDays(d))
                    line.Rows.Add(CDbl(New ZedGraph.XDate(first.AddDays(d))), 10 * (d + 1))
                    items.Add(New Dramelio.Templates.ItemObject("day" & d, 10D * (d + 1), Nothing, first.AddDays(d), 0))
                Next
                ' A single provider draws all three charts. The third drawing swaps its Table to
                ' line, so the list must stay in this order, with the two charts that read days
                ' drawn first.
                Dim C As New Dramelio.POS.Controls.ChartProvider With {.Table = days, .ItList = items}
                Dim charts As New List(Of Action(Of ZedGraph.ZedGraphControl)) From {
                    Sub(z) C.CreateTableDateChart(z, 2, 1), Sub(z) C.CreateItemsDateChart(z),
                    Sub(z)
                        C.Table = line
                        C.CreateCurveTableChart(z, 0, 1)
                    End Sub}
                ' The days plot at day0, day0 + 1 and day0 + 2, so one day of margin on each side
                ' gives an axis from day0 - 1 to day0 + 3.
                Dim day0 As Double = New ZedGraph.XDate(first)
                For Each draw In charts
                    ' Each chart gets a fresh control, so no scale carries over from the previous
                    ' drawing.
                    Using z As New ZedGraph.ZedGraphControl
                        draw(z)
                        Assert.Equal({day0 - 1, day0 + 3}, {z.GraphPane.XAxis.Scale.Min, z.GraphPane.XAxis.Scale.Max})
                    End Using
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub AReportRowOpenedInTheReportPrinterPrintsAPdfPage()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' The company's name heads the page, as after the program's start.
                Dramelio.POS.UI.basePOSPreferences.Init()
                ' The CUPS stand-in (stubs/Cups) writes each job as a PDF into ~/PDF.
                Dim pdfs As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                ' Counts 0 when the folder does not exist yet, so a first run still sees the count
                ' go from 0 to 1.
                Dim Count = Function() If(IO.Directory.Exists(pdfs), IO.Directory.GetFiles(pdfs, "*.pdf").Length, 0)
                Dim before As Integer = Count()
                Dim rows As New DataTable
                rows.Columns.Add("Name") : rows.Columns.Add("Total", GetType(Decimal))
                rows.Rows.Add("Sales", 35.25D)
                Dim grid As New Dramelio.POS.UI.POSDataGrid With {.AutoGenerateColumns = True, .DataSource = rows}
                Using f As Form = ShowOnForm(grid)
                    ' The printer control is never shown. Its button is clicked directly, with the
                    ' grid and report title it should print.
                    Dim prt As New Dramelio.POS.Controls.ReportPrinter With {.Grid = {grid}, .Report = New Dramelio.Reports.Report With {.ReportTitle = "Daily Summary"}}
                    Raise(AdminAccountingTests.Part(Of Control)(prt, "btnA4Printer"), "OnClick", EventArgs.Empty)
                    WaitFor(Function() Count() > before)
                    ' Exactly one new file is expected; a second file would mean the click sent
                    ' two jobs.
                    Assert.Equal(before + 1, Count())
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AGridsReceiptTextPrintsTheVisibleColumnsValuesPastAHiddenOne()
        OnUiThread(Sub()
                Dim rows As New DataTable
                rows.Columns.Add("ID") : rows.Columns.Add("Name") : rows.Columns.Add("Total", GetType(Decimal))
                rows.Rows.Add("7", "Sales", 35.25D)
                Dim grid As New Dramelio.POS.UI.POSDataGrid With {.AutoGenerateColumns = True, .DataSource = rows, .Printable = True}
                Using f As Form = ShowOnForm(grid)
                    ' As admin panels hide their id column.
                    grid.Columns(0).Visible = False
                    ' Splitting on both CRLF and LF works with either line ending. One line must
                    ' hold both the name and the total, which shows the values are taken from the
                    ' visible columns, not shifted by the hidden ID column.
                    Dim text As String = grid.GetPrinterString(New Station With {.LineWidth = 0})
                    Assert.Contains(text.Split({vbCrLf, vbLf}, StringSplitOptions.None), Function(l) l.Contains("Sales") AndAlso l.Contains("35.25"))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ReviewReportsListsTheClosedDaysWhenItOpens()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A day archived 300 days back guarantees at least one closed day to list,
                ' whatever earlier tests left behind.
                Call New Dramelio.Financial.Archive With {.BusinessDate = Today.AddDays(-300)}.Save()
                Dim review As New MainReportBLK(True)
                Using f As Form = ShowOnForm(review)
                    ' Single fails if the review shows zero or several option panels. A non-null
                    ' Archive means a closed day was picked on opening.
                    Assert.NotNull(FindAll(Of Dramelio.POS.UI.ReporterOptionsV2)(review).Single().Archive)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub ADaysTotalExpenseRowKeepsOneBoldFontFromPaintToPaint()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim page As New RptCenterTotalsPage
                Using f As Form = ShowOnForm(page)
                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(page, "gvExpenses")
                    grid.DataSource = New Dramelio.Templates.ItemObjects From {New Dramelio.Templates.ItemObject("Total", 10)}
                    grid.Refresh()
                    ' The font is read after the first paint. After a second paint it must still
                    ' be the same object and still bold, so a repaint doesn't swap in a new font
                    ' each time.
                    Dim bold As Font = grid.Rows(0).DefaultCellStyle.Font
                    grid.Refresh()
                    Assert.True(bold.Bold)
                    Assert.Same(bold, grid.Rows(0).DefaultCellStyle.Font)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AClickOnAnExpenseRowShowsItsBalloonAtTheMouseOnAFormAwayFromTheCorner()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim page As New RptCenterTotalsPage
                Using f As Form = ShowOnForm(page)
                    ' With the form away from the screen's corner, screen and client coordinates
                    ' differ, so a balloon placed at client coordinates would miss the cursor.
                    f.Location = New Point(200, 150)
                    Application.DoEvents()
                    Dim grid = AdminAccountingTests.Part(Of DataGridView)(page, "gvExpenses")
                    grid.DataSource = New Dramelio.Templates.ItemObjects From {New Dramelio.Templates.ItemObject("Rent", 150)}
                    Dim cell As Rectangle = grid.GetCellDisplayRectangle(0, 0, False)
                    ' The cursor is put 5 pixels inside the first cell, in screen coordinates,
                    ' before the click is raised.
                    Cursor.Position = grid.PointToScreen(New Point(cell.X + 5, cell.Y + 5))
                    Application.DoEvents()
                    Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(0, 0))
                    ' Mono's ToolTip shows its balloon in a window of its own.
                    Dim tipTool = DirectCast(page.GetType().GetProperty("ReportTip", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(page), ToolTip)
                    ' Reads the tooltip's own window from a private field of the ToolTip class by
                    ' reflection. Its Location is in screen coordinates.
                    Dim balloon = DirectCast(GetType(ToolTip).GetField("tooltip_window", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(tipTool), Control)
                    Assert.Equal(Cursor.Position, balloon.Location)
                    ' Hides the balloon so its window doesn't stay open after the form is
                    ' disposed.
                    tipTool.Hide(grid)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAdminPanelsPreviewShowsItsRowsAndPrintsThemOnTheReceiptPrinter()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' A new folder for each run means the receipts file read at the end holds only
                ' this test's output.
                Environment.SetEnvironmentVariable("POS_PRINTER_DIR", IO.Path.Combine(IO.Path.GetTempPath(), "rp" & Guid.NewGuid.ToString("N")))
                ' Line width 0, as the setup wizard leaves the receipt station.
                Dim receipts As New Station With {.StationName = "rp" & Guid.NewGuid.ToString("N").Substring(0, 6), .PrinterPath = "receipts", .LineWidth = 0}
                receipts.Save()
                ' This station becomes the machine's receipt station, so the preview prints to its
                ' file, named after PrinterPath in that folder.
                Dramelio.Common.thisMachineSettings.RecieptStationID = receipts.StationID
                Dim rows As New DataTable
                rows.Columns.Add("Name") : rows.Columns.Add("Total", GetType(Decimal))
                rows.Rows.Add("Sales", 35.25D)
                Using child As New PRINOZO.frmAdminChild
                    child.lblTitle.Text = "Daily Summary"
                    child.SetMaintControl(New Dramelio.POS.UI.POSDataGrid With {.AutoGenerateColumns = True, .DataSource = rows})
                    child.Show()
                    Dim shown As String = Nothing
                    ' The handler is registered before the preview opens. It saves the text shown
                    ' and then clicks Print, which ends the preview.
                    AdminAccountingTests.WhenShown(Of Dramelio.POS.Controls.ReportPrinterPreview)(
                        Sub(p)
                            shown = AdminAccountingTests.Part(Of TextBox)(p, "txtPrint").Text
                            Raise(AdminAccountingTests.Part(Of Control)(p, "btnA4Printer"), "OnClick", EventArgs.Empty)
                        End Sub)
                    ' Returns once the preview's Print has ended it.
                    child.PreviewReport()
                    Assert.Contains(shown.Split({vbCrLf, vbLf}, StringSplitOptions.None), Function(l) l.Contains("Sales") AndAlso l.Contains("35.25"))
                    Assert.Contains("35.25", IO.File.ReadAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("POS_PRINTER_DIR"), "receipts")))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub AViewSavedAfterOneOfItsBlocksIsClosedKeepsOnlyTheOtherReport()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                ' The view is saved with the first two grid reports under a unique name, so
                ' opening it creates two blocks.
                Dim v As New Dramelio.Reports.ReportView With {.Name = Unique("view")}
                For Each r In Dramelio.Reports.ReportCollection.GetGridReports().Take(2)
                    v.Reports.Add(r)
                Next
                v.Save()
                Dim mrc As New Dramelio.POS.Controls.Admin.UI.MultiReportCenter
                Using f As Form = ShowOnForm(mrc)
                    Dim bar = FindAll(Of ToolStrip)(mrc).Single
                    Dim views = DirectCast(bar.Items("btnSavedList"), ToolStripDropDownButton)
                    ' Opens the view from the saved-views drop-down, which must list its name
                    ' exactly once.
                    views.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = v.Name).PerformClick()
                    Dim blocks = FindAll(Of Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock)(mrc)
                    Assert.Equal(2, blocks.Count)
                    ' Closes the second block, then saves the view while the first block is still
                    ' open.
                    Raise(blocks(1).btnClose, "OnClick", EventArgs.Empty)
                    bar.Items("btnSaveView").PerformClick()
                End Using
                ' Reloaded from the database, the view keeps only the report of the block that
                ' stayed open.
                Assert.Single(New Dramelio.Reports.ReportView(v.ReportViewID).Reports)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheReportPickedLastTimeCanBePickedAgain()
        OnUiThread(Sub()
                AdminAccountingTests.UseDatabase()
                Dim sel As New Dramelio.POS.Controls.Admin.UI.ReportSelectorBlock With {.IsChart = False}
                Using f As Form = ShowOnForm(sel)
                    Dim tree = AdminAccountingTests.Part(Of TreeView)(sel, "LV")
                    ' The first report under the first group of the tree.
                    Dim node = tree.Nodes(0).Nodes(0)
                    ' Shown again for the next block, the selector takes the same report once more.
                    For i = 1 To 2
                        f.Show()
                        tree.SelectedNode = node
                        Assert.False(f.Visible)
                        ' Each pass must hide the form and leave the node's Tag as the selected
                        ' report, even when the selection does not change.
                        Assert.Same(node.Tag, sel.Report)
                    Next
                End Using
            End Sub)
    End Sub
End Class
