Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' The window each panel of the admin center opens in (frmAdminHome.ActivateTabByCtl): a title bar
''' above the panel, whose Close button leaves the admin center for the home screen and whose Print
''' button prints the panel's report.
''' </summary>
Public Class frmAdminChild
    Inherits frmMaster

    Public ReadOnly lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 40, .TextAlign = ContentAlignment.MiddleLeft, _
        .Font = New Font("Verdana", 14.25!, FontStyle.Bold), .ForeColor = Color.White, .BackColor = Color.SlateGray}
    Private WithEvents btnClose As New POSButton With {.Dock = DockStyle.Right, .Width = 50, .Text = "X"}
    Private WithEvents btnPrint As New POSButton With {.Dock = DockStyle.Right, .Width = 80, .Text = "Print"}
    Private WithEvents btnPreview As New POSButton With {.Dock = DockStyle.Right, .Width = 90, .Text = "Preview"}

    Public Sub New()
        MyBase.New()
        lblTitle.Controls.Add(btnClose)
        lblTitle.Controls.Add(btnPrint)
        lblTitle.Controls.Add(btnPreview)
        Me.Controls.Add(lblTitle)
        Me.FormBorderStyle = FormBorderStyle.None
    End Sub

    ''' <summary>
    ''' Puts the panel under the title bar, filling the window.
    ''' </summary>
    Public Sub SetMaintControl(ByVal ctl As Control)
        ctl.Dock = DockStyle.Fill
        Me.Controls.Add(ctl)
        ctl.BringToFront()
    End Sub

    ''' <summary>
    ''' The report printer (001) on the panel's grid with the most rows, under the panel's title.
    ''' </summary>
    Private Function NewReportPrinter() As Dramelio.POS.Controls.ReportPrinter
        Return New Dramelio.POS.Controls.ReportPrinter With {.Grid = Grids(Me).Where(Function(g) g.Visible AndAlso g.Rows.Count > 0).OrderByDescending(Function(g) g.Rows.Count).Take(1).ToArray,
                                                             .Report = New Dramelio.Reports.Report With {.ReportTitle = lblTitle.Text.Trim}}
    End Function

    Public Sub PrintReport()
        NewReportPrinter().ShowDialog()
    End Sub

    ''' <summary>
    ''' The report printer's preview (001): the grid's text as the receipt printer prints it, which a
    ''' printable grid gives. Its Cancel and Print end the report printer, and the preview with it.
    ''' </summary>
    Public Sub PreviewReport()
        Dim prt = NewReportPrinter()
        For Each g In prt.Grid : g.Printable = True : Next
        Dim prv As New Dramelio.POS.Controls.ReportPrinterPreview(prt)
        AddHandler prt.Disposed, Sub() prv.Dispose()
        prv.ShowDialog()
    End Sub

    Private Shared Iterator Function Grids(ByVal ctl As Control) As IEnumerable(Of POSDataGrid)
        For Each c As Control In ctl.Controls
            If TypeOf c Is POSDataGrid Then Yield DirectCast(c, POSDataGrid)
            For Each g In Grids(c) : Yield g : Next
        Next
    End Function

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        PrintReport()
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPreview.Click
        PreviewReport()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.MdiParent.Hide()
    End Sub
End Class
