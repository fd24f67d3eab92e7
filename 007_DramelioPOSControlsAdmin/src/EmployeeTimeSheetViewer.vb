' Shows time entries for one employee or for all employees in a grid, and lets the user add
' entries, delete entries and recalculate commissions. Every change to the report options, the
' employee combo or the archive box goes through Loadreport, which chooses a search by option type
' and rebinds the grid. Add and delete work on the business day the options point at, then reload
' so the grid shows the change. The recalculation runs in one transaction: it collects the
' employees from that archive's time entries and recomputes each one's salary before committing.
Imports Dramelio.POS.Controls.Base
Imports Dramelio
Imports Dramelio.Common
Imports Dramelio.POS.UI



Public Class EmployeeTimeSheetViewer
    Inherits Dramelio.POS.Controls.BaseAdminControl


    Private Sub PosButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.ParentForm.Dispose()
    End Sub

    Private Sub rptOption_ArchiveChanged(ByVal arc As Dramelio.Financial.Archive) Handles rptOption.ArchiveChanged
        Loadreport()
    End Sub

    Private Sub rptOption_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles rptOption.ParametersChanged
        Loadreport()
    End Sub
    ''' <summary>
    ''' Refreshes the options control first, then repaints this control.
    ''' </summary>
    Public Sub RefreshReport()
        rptOption.RefreshReport()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The combo's selected value is either an Employee object or an integer ID, so both cases are
    ''' read here.
    ''' </summary>
    Private Sub Loadreport()
        Try
            Dim empid As Integer = 0
            If TypeOf Me.cboEmps.SelectedValue Is Model.Employees.Employee Then
                empid = CType(Me.cboEmps.SelectedValue, Model.Employees.Employee).ID

            Else
                ' CType throws if the value cannot convert to an integer; the Catch below shows
                ' that error instead of reloading.
                empid = CType(Me.cboEmps.SelectedValue, Int32)
            End If


            Dim emptes As Model.Employees.EmployeeTimeEntrieCollection
            ' Regular mode filters by the selected business day (archive), the open day (0) while
            ' none is picked; other modes filter by the date range, passing the inverse of the
            ' Current Business Day box.
            If rptOption.Type = UI.ReporterOptionsV2.OptionType.Regular Then
                ' Math.Max turns a negative archive ID into 0, so an ArchiveID of -1 searches
                ' archive 0.
                emptes = Model.Employees.EmployeeTimeEntrieCollection.Search(empid, Math.Max(rptOption.ArchiveID, 0), "EmployeeID")


            Else
                emptes = Model.Employees.EmployeeTimeEntrieCollection.Search(empid, _
                rptOption.StartDate, rptOption.EndDate, Not Me.chkArch.Checked, "EmployeeID")



            End If
            ' The grid gets the new rows only if the whole search succeeds; after an error the
            ' previous rows stay in place.
            empsTimeEnteries.DataSource = emptes
        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.gvTimeSheet.SetDefaultTemplate()
        ' An empty filter string passed to Load fills the list, and the new "[All]" employee is
        ' inserted at index 0 so it is the first choice.
        Dim emps As New Model.Employees.EmployeeCollection
        emps.Load("")
        Dim emp As New Model.Employees.Employee()
        emp.Name = "[All]"
        emps.Insert(0, emp)
        ' Bound to the list itself: under Mono the combo bound through EmployeeBindingSource
        ' stayed empty once shown in the admin center.
        Me.cboEmps.DataSource = emps
        ' The default range is the seven days up to today.
        Me.rptOption.StartDate = Microsoft.VisualBasic.Today.AddDays(-7)
        Me.rptOption.EndDate = Microsoft.VisualBasic.Today
    End Sub

    ''' <summary>
    ''' Picking a different employee reloads the grid at once.
    ''' </summary>
    Private Sub cboEmps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmps.SelectedIndexChanged
        Loadreport()
    End Sub

    ''' <summary>
    ''' Toggling the box changes the flag passed to the date-range search, so the grid is reloaded.
    ''' </summary>
    Private Sub chkArch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArch.CheckedChanged
        Loadreport()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If Forms.GAMsgBox.ShowMsgbox("Are you sure you want to delete this entry ?" + vbCrLf + "NOTE: The Commission wil be rebuilt for this business day " _
            , MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                btnDelete.Text = "Deleting..."
                ' Takes the first selected grid row's bound item as the entry to delete.
                Dim etr As Model.Employees.EmployeeTimeEntry = CType(Me.gvTimeSheet.SelectedRows(0).DataBoundItem, Model.Employees.EmployeeTimeEntry)
                BasePOSTools.DeleteTimeSheetEntry(etr)
                Loadreport()

            End If

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            ' The Finally block restores the caption whether the user said No, the delete
            ' succeeded or it failed.
            btnDelete.Text = "Delete"
        End Try

    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            ' Opens the employee selection list; sl.ItemID holds the chosen employee after OK.
            Dim sl As New SelectorBLK
            sl.Type = UI.SelectionListType.Employee
            If sl.ShowInform(True) = Windows.Forms.DialogResult.OK Then
                ' The day the list shows: the picked archive, or the open business day while none is picked.
                Dim day As Date = If(rptOption.Archive Is Nothing, Dramelio.Financial.Archive.GetFirstBusinessDate, rptOption.Archive.BusinessDate)
                If Forms.GAMsgBox.ShowMsgbox("Are you sure you want to add this entry for " + day.ToShortDateString + "?" + vbCrLf + "NOTE: The Commission wil be rebuilt for this business day " _
                , MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    ' Adds a fixed eight-hour entry for the chosen employee on that day (archive 0 is the open day).
                    Model.Employees.EmployeeTimeEntry.AddEntry(Math.Max(rptOption.ArchiveID, 0), 8D, sl.ItemID, day)
                    ' Reloads the grid so the new eight-hour entry appears.
                    Loadreport()
                End If
            End If

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnReprocess_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReprocess.Click
        Try

            btnReprocess.Text = "Recalculating..."
            Dim arch As New Dramelio.Financial.Archive()

            ' Archives commissions for the selected archive before salaries are recomputed inside
            ' the transaction below.
            arch.ArchiveEmployeeComissions(rptOption.ArchiveID)
            Dim dc As Data.DataCon = Nothing
            Try

                Dim params() As SqlClient.SqlParameter = Nothing
                dc = New Data.DataCon(Services.ConnectionString)
                ' One ReadCommitted transaction on dc is shared by the reader and by every salary
                ' calculation.
                dc.Open(IsolationLevel.ReadCommitted)
                Dim coll As New Model.Employees.EmployeeCollection
                ' Appends the archive ID as a number, so only that archive's time entries are
                ' read.
                Dim sqlstr As String = SQLS.Sqls.GetIt(SQLS.SQPE.SelectAllEmployeeTimeEntries) + " where ArchiveID =" + rptOption.ArchiveID.ToString()

                Dim iread As IDataReader = Data.Tools.DbTools.ExecuteReader(sqlstr, params, Services.GetConnectionString, dc)
                Using iread
                    Do While iread.Read()

                        ' Builds one Employee for each time-entry row, using the row's EmployeeID.
                        Dim emp As New Model.Employees.Employee(CType(iread("EmployeeID"), Integer), True)
                        coll.Add(emp, False)
                    Loop
                End Using

                iread.Close()
                For Each emp As Object In coll
                    ' The loop variable is typed Object, so CalculateCurrentSalary is bound late
                    ' and resolved at run time.
                    emp.CalculateCurrentSalary(dc, rptOption.ArchiveID, rptOption.ArchiveID)


                Next
                ' All the salary updates are committed together, and only after every employee has
                ' been processed.
                dc.Commit()
            Catch ex As Exception
                Forms.GAMsgBox.ShowMsgbox(ex)
                ' Exit Sub skips the success message, but both Finally blocks still run.
                Exit Sub

            Finally
                dc.Close()
            End Try
            Forms.GAMsgBox.ShowMsgbox("Successed", MsgBoxStyle.Information)

        Catch ex As Exception
            Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            btnReprocess.Text = "Recalculate Commissions"
        End Try
    End Sub
End Class
