Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Business day review (header, Review Reports): the totals page of the business day picked in
''' the options. PrepareTotalReport lays out a totals grid: a name column, a Total column and one
''' column per report table type.
''' </summary>
Public Class MainReportBLK
    Inherits BaseControl

    Friend WithEvents rptOptions As New ReporterOptionsV2
    Friend TotalsPage As New RptCenterTotalsPage

    Public Sub New(ByVal Modal As Boolean)
        Me.IsModal = Modal
        Me.Size = New Size(800, 560)
        Me.ShowCloseButton = True
        rptOptions.Type = ReporterOptionsV2.OptionType.Archive
        rptOptions.Dock = DockStyle.Top
        TotalsPage.Dock = DockStyle.Fill
        Me.Controls.Add(TotalsPage)
        Me.Controls.Add(rptOptions)
        Me.TitleText = "Review Reports"
    End Sub

    Private Sub rptOptions_ArchiveChanged(ByVal arc As Dramelio.Financial.Archive) Handles rptOptions.ArchiveChanged
        TotalsPage.Archive = arc
    End Sub

    Public Shared Sub PrepareTotalReport(ByVal GV As POSDataGrid)
        If Dramelio.Common.Services.ConnectionString = "" Then Return
        Dim types() As Dramelio.TableType = Nothing
        Try
            types = Dramelio.POS.Reporting.POSReporter.GetReportTableTypes()
        Catch ex As Exception
        End Try
        ' Keeps the name and Total columns, which must exist, and drops the rest.
        While GV.Columns.Count > 2
            GV.Columns.RemoveAt(2)
        End While
        GV.RowTemplate.Height = 24
        GV.Columns(0).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold)
        GV.Columns(0).HeaderCell.Style.BackColor = basePOSPreferences.DefaultBackColor
        GV.Columns(0).HeaderCell.Style.ForeColor = Color.White
        GV.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        GV.Columns(1).DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Bold)
        GV.Columns(1).HeaderCell.Style.BackColor = basePOSPreferences.DefaultBackColor
        GV.Columns(1).HeaderCell.Style.ForeColor = Color.White
        GV.Columns(1).HeaderText = "Total"
        GV.Columns(1).DataPropertyName = "theValue"
        GV.CellBorderStyle = DataGridViewCellBorderStyle.None
        If types Is Nothing Then Return
        ' One column per table type, bound as the cases report fills a row: the types' values in
        ' theValue, theValue2 .. and the total in the field after them.
        GV.Columns(1).DataPropertyName = "theValue" & (types.Length + 1)
        For x As Integer = 0 To Math.Min(types.Length, 8) - 1
            Dim cln As DataGridViewColumn = DirectCast(GV.Columns(1).Clone, DataGridViewColumn)
            ' A clone can share column 1's header cell and cell style and keep its display place.
            cln.HeaderCell = New DataGridViewColumnHeaderCell With {.Style = GV.Columns(1).HeaderCell.Style.Clone}
            cln.DefaultCellStyle = GV.Columns(1).DefaultCellStyle.Clone
            cln.HeaderText = Dramelio.POS.Tables.Tables.GetTableDisplayName(types(x))
            cln.DefaultCellStyle.Font = New Font("Tahoma", 9, FontStyle.Regular)
            cln.DataPropertyName = "theValue" & If(x = 0, "", CStr(x + 1))
            GV.Columns.Add(cln)
            cln.DisplayIndex = cln.Index
        Next
    End Sub
End Class
