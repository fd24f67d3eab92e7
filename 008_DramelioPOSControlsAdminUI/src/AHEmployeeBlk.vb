' When loaded, the block fetches the staff report and binds it to the employee grid, writing any
' exception to the event log instead of raising it.
Imports Dramelio.POS.Controls
Imports Dramelio.Common
Imports Dramelio.Templates
Imports Dramelio.POS.UI.Forms
Imports Dramelio.POS.UI

Public Class AHEmployeeBlk

    Friend Sub BuilEmpsDetailRpt()
        Try
            ' Quit early, because a disposed control cannot be bound.
            If IsDisposed Then
                Return
            End If
            Dim r As New Reporting.POSReporter
            r.Type = Dramelio.Reports.ReportType.StaffReport

            ' The search takes Nothing as its argument.
            BaseControl.SetDataSource(Me.gvEmp, r.Search(Nothing), EmployeeReportBS)

        Catch ex As Exception
            Services.WriteToEventLog(ex.ToString, EventLogEntryType.Error, "POS", "POS")
        End Try
    End Sub

    Private Sub AHEmployeeBlk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BuilEmpsDetailRpt()
    End Sub
End Class
