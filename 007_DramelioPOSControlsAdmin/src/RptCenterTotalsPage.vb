' Shows one business day's archive as two grids: its closed checks and its expenses. Setting
' Archive fills both grids. Clicking an expense row shows its values in a tooltip. Double-clicking
' an expense row opens an editor, then reloads the expenses from the same archive, so Archive must
' already be set. The constructor prepares the closed-checks grid before any archive arrives.
Imports Dramelio.POS.Financial
Imports Dramelio.POS.UI.Forms

Public Class RptCenterTotalsPage

    ''' <summary>
    ''' Backing field for Archive; stays Nothing until the property is set.
    ''' </summary>
    Private m_archive As Dramelio.Financial.Archive

    Private Sub gvExpenses_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles gvExpenses.RowPostPaint
        Try
            ' If the bound item is not an ItemObject, the cast fails and the empty Catch ignores
            ' it, so painting carries on.
            Dim theItem As Dramelio.Templates.ItemObject = DirectCast(gvExpenses.Rows(e.RowIndex).DataBoundItem,  _
            Dramelio.Templates.ItemObject)
            ' Only a row whose theName is exactly "Total" (case-sensitive) is drawn bold. Its bold font
            ' is made once: setting the style again would paint the row again.
            If theItem.theName = "Total" AndAlso gvExpenses.Rows(e.RowIndex).DefaultCellStyle.Font Is Nothing Then
                gvExpenses.Rows(e.RowIndex).DefaultCellStyle.Font = New Font(gvExpenses.DefaultCellStyle.Font, FontStyle.Bold)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub gvExpenses_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvExpenses.CellClick
        Try
            ' A header click has RowIndex -1 and has no bound item.
            If e.RowIndex < 0 Then Exit Sub
            Dim theItem As Dramelio.Templates.ItemObject = DirectCast(gvExpenses.Rows(e.RowIndex).DataBoundItem,  _
            Dramelio.Templates.ItemObject)
            ReportTip.ToolTipTitle = theItem.theName
            Dim dataline As String = Nothing
            ' Joins the first ten values (0 to 9), each followed by a space. Missing values are
            ' skipped, so a row holding only "5" gives "5 ".
            For i As Integer = 0 To 9
                If theItem.GetValue(i) IsNot Nothing Then
                    dataline &= (theItem.GetValue(i).ToString) & " "
                End If
            Next
            ' Turns off the grid's own cell tips so they don't show beside ReportTip.
            gvExpenses.ShowCellToolTips = False
            Dim tipPoint As Point = Me.ParentForm.PointToScreen(New Point(Cursor.Position.X, Cursor.Position.Y))
            ' ReportTip.Show expects coordinates relative to gvExpenses, so the screen cursor
            ' position is converted to grid coordinates.
            tipPoint = gvExpenses.PointToClient(Cursor.Position)
            ReportTip.Show(dataline, gvExpenses, tipPoint.X, tipPoint.Y, 2000)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub gvExpenses_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gvExpenses.CellDoubleClick
        Try
            If e.RowIndex < 0 Then Exit Sub
            Dim theItem As Dramelio.Templates.ItemObject = DirectCast(gvExpenses.Rows(e.RowIndex).DataBoundItem,  _
            Dramelio.Templates.ItemObject)
            ' Val reads leading digits, so "42" opens entry 42, and "abc" gives 0, which falls
            ' through to EditExpenseCheck.
            If theItem.theType <= 0 AndAlso CInt(Val(theItem.theValue3)) > 0 Then
                BasePOSTools.EditExpenseEntry(CInt(theItem.theValue3))
            Else
                BasePOSTools.EditExpenseCheck(theItem.theType)
            End If
            ' Rebinding shows the edited list.
            With Archive
                .ReloadExpenseList()
                gvExpenses.DataSource = .ExpensesList
            End With
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Property Archive() As Dramelio.Financial.Archive
        Get
            Return m_archive
        End Get
        Set(ByVal value As Dramelio.Financial.Archive)
            m_archive = value
            ' The business day's closed checks and its expenses are shown.
            Dim rep As New Dramelio.POS.Reporting.POSReporter With {.Type = Dramelio.Reports.ReportType.ArchivedCases}
            ' The ArchiveID read throws if value is Nothing.
            gvClosedTables.DataSource = rep.Search(New IDataParameter() {New SqlClient.SqlParameter("ArchiveID", value.ArchiveID)})
            ' Mono sizes the value columns by their headers alone until told to size them again.
            gvClosedTables.AutoResizeColumns()
            value.ReloadExpenseList()
            gvExpenses.DataSource = value.ExpensesList
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MainReportBLK.PrepareTotalReport(gvClosedTables)
    End Sub
End Class
