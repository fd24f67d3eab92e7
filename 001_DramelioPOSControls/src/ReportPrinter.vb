' Prints the first grid in Grid as a report through DGVPrinter, using either an A4 landscape
' layout or a narrow portrait layout for a thermal printer. Both click handlers follow the same
' path: guard with BusyPrinting, check for rows, take footer text from a second grid if it has
' rows, set up headers and page text, then print and dispose the control. Grid and Report must be
' set before either button is clicked. In master debug mode a preview is shown instead of sending
' the job to the printer.
Imports System.ComponentModel
Imports Dramelio.POS
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Reports
Imports System.Drawing.Printing
Imports Dramelio.Controls

Public Class ReportPrinter

#Region "Public Properties"
    ''' <summary>
    ''' Element 0 is the grid that gets printed; element 1, if present and holding rows, supplies
    ''' the footer text. Both handlers read Grid.Length, so this must be set before a print button
    ''' is clicked.
    ''' </summary>
    <Browsable(False)> _
    Public Property Grid() As POSDataGrid()
        Get
            Return m_Grid
        End Get
        Set(ByVal value As POSDataGrid())
            m_Grid = value
        End Set
    End Property

    ''' <summary>
    ''' ReportTitle from this report becomes the printed subtitle in both layouts.
    ''' </summary>
    Public Property Report() As Report
        Get
            Return m_report
        End Get
        Set(ByVal value As Report)
            m_report = value
        End Set
    End Property
#End Region

#Region "Private Members"
    ''' <summary>
    ''' Shared by both print handlers to ignore clicks while a job is running; each handler's
    ''' Finally clears it, so an early Exit Sub or an exception does not leave it set.
    ''' </summary>
    Private BusyPrinting As Boolean
#End Region

#Region "Private Property"
    Private m_Grid() As POSDataGrid
    Private m_report As Report
#End Region

#Region "Constructor"
    Public Sub New()
        InitializeComponent()
        ' Set after InitializeComponent because the buttons exist only once the designer code has
        ' created them.
        btnCancel.Image = My.Resources.Close_48
        btnA4Printer.Image = My.Resources.Printer_48
        Me.BackColor = basePOSPreferences.DefaultBackColor
    End Sub
#End Region

#Region "Private Evets"

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the control; both print handlers call PerformClick on this button after a print
        ' completes without an exception.
        Me.Dispose()
    End Sub

    Private Sub btnA4Printer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA4Printer.Click
        If BusyPrinting = True Then Exit Sub
        Try
            BusyPrinting = True
            btnA4Printer.Text = "Loading.."
            Dim cPrinter As New Dramelio.Controls.DGVPrinter
            ' With no grids or an empty first grid, the handler exits without printing and the
            ' control stays open; Finally still resets the flag and the button text.
            If Me.Grid.Length = 0 Then Exit Sub
            If Me.Grid(0).Rows.Count = 0 Then Exit Sub
            If Me.Grid.Length > 1 AndAlso Me.Grid(1).Rows.Count > 0 Then
                ' The second grid is rendered as text for the receipt station, and asterisks are
                ' stripped before it becomes the footer.
                Dim strFooter As String = Me.Grid(1).GetPrinterString(Dramelio.Common.thisMachineSettings.RecieptStation)
                strFooter = strFooter.Replace("*", "")
                cPrinter.FooterAlignment = StringAlignment.Near
                cPrinter.Footer = strFooter

            End If
            ' When the grid hides its headers on screen, the header cells are blanked and whitened
            ' with no border so the printed header row looks empty. The header text is not
            ' restored afterwards; only the border style is reset after printing.
            If Me.Grid(0).ColumnHeadersVisible = False Then
                For Each column As DataGridViewColumn In Me.Grid(0).Columns
                    column.HeaderText = ""
                    column.HeaderCell.Style.BackColor = Color.White
                    column.HeaderCell.Style.SelectionBackColor = Color.White
                    Me.Grid(0).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                Next
            Else
                Me.Grid(0).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            End If
            Dim comnapyName As String = POS.UI.basePOSPreferences.CompanyInfo.FullName
            cPrinter.SubTitleFont = New Font("Arial", 11.0, FontStyle.Bold)
            cPrinter.TitleFont = New Font("Arial", 9.0, FontStyle.Regular)
            cPrinter.TitleAlignment = StringAlignment.Near
            cPrinter.printDocument.PrinterSettings.DefaultPageSettings.Landscape = True
            cPrinter.PorportionalColumns = True
            ' Margins take left, right, top, bottom, so this gives 30 on each side and 20 at top
            ' and bottom.
            cPrinter.PrintMargins = New System.Drawing.Printing.Margins(30, 30, 20, 20)
            cPrinter.SubTitle = Report.ReportTitle & vbCrLf
            cPrinter.Title = comnapyName
            cPrinter.PageNumberOnSeparateLine = True
            cPrinter.FooterFont = cPrinter.TitleFont
            cPrinter.ShowTotalPageNumber = True
            ' The page number follows this text, so a page reads as the print timestamp then
            ' "Page" and the number, with the total page count also shown.
            cPrinter.PageText = "Print Date " & Now.ToShortDateString & " " & Now.ToShortTimeString & " Page "
            cPrinter.AutoSizeRowsHeight = False
            If basePOSPreferences.IsMasterDebug Then
                cPrinter.PrintPreviewDataGridView(Me.Grid(0))
            Else
                cPrinter.PrintDataGridView(Me.Grid(0))
            End If
            ' Restores the single header border after printing, whichever branch set it earlier.
            Me.Grid(0).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            btnCancel.PerformClick()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            BusyPrinting = False
            btnA4Printer.Text = "A4 Printer"
        End Try

    End Sub

    ''' <summary>
    ''' Same guards, footer and header handling as the A4 handler, but portrait with zero side
    ''' margins, Tahoma 7 fonts and rows sized to their content. Its busy and finished text goes on
    ''' the A4 button.
    ''' </summary>
    Private Sub btnThermial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThermial.Click
        If BusyPrinting = True Then Exit Sub

        Try
            BusyPrinting = True
            btnA4Printer.Text = "Loading.."
            Dim cPrinter As New Dramelio.Controls.DGVPrinter
            If Me.Grid.Length = 0 Then Exit Sub
            If Me.Grid(0).Rows.Count = 0 Then Exit Sub
            If Me.Grid.Length > 1 AndAlso Me.Grid(1).Rows.Count > 0 Then
                Dim strFooter As String = Me.Grid(1).GetPrinterString(Dramelio.Common.thisMachineSettings.RecieptStation)
                strFooter = strFooter.Replace("*", "")
                cPrinter.FooterAlignment = StringAlignment.Near
                cPrinter.Footer = strFooter

            End If
            If Me.Grid(0).ColumnHeadersVisible = False Then
                For Each column As DataGridViewColumn In Me.Grid(0).Columns
                    column.HeaderText = ""
                    column.HeaderCell.Style.BackColor = Color.White
                    column.HeaderCell.Style.SelectionBackColor = Color.White
                    Me.Grid(0).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.None
                Next
            Else
                Me.Grid(0).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            End If
            ' Low resolution is requested for the thermal output.
            cPrinter.printDocument.PrinterSettings.DefaultPageSettings.PrinterResolution.Kind = Printing.PrinterResolutionKind.Low
            Dim comnapyName As String = POS.UI.basePOSPreferences.CompanyInfo.FullName

            cPrinter.AutoSizeRowsHeight = True

            Dim POSFontA As New Font("Tahoma", 7)
            Dim POSFontB As New Font("Tahoma", 7, FontStyle.Bold)
            cPrinter.SubTitleFont = New Font("Arial", 10.0, FontStyle.Bold)
            cPrinter.TitleFont = POSFontA
            cPrinter.TitleAlignment = StringAlignment.Near
            cPrinter.PorportionalColumns = True
            ' Fixes the first column at width 100, keyed by the column's Name.
            cPrinter.ColumnWidths.Add(Me.Grid(0).Columns(0).Name, 100)
            cPrinter.PrintMargins = New System.Drawing.Printing.Margins(0, 0, 5, 10)
            cPrinter.SubTitle = Report.ReportTitle & vbCrLf
            cPrinter.Title = comnapyName
            Dim defaultThermialStyle As New DataGridViewCellStyle
            With defaultThermialStyle
                .Font = POSFontA
                .Alignment = DataGridViewContentAlignment.MiddleLeft
                .ForeColor = Color.Black
            End With
            cPrinter.DefaultCellStyle = defaultThermialStyle
            Dim HeaderStyle As New DataGridViewCellStyle
            With HeaderStyle
                .Font = POSFontB
                .Alignment = DataGridViewContentAlignment.MiddleLeft
                .ForeColor = Color.Black
            End With
            cPrinter.HeaderCellStyle = HeaderStyle
            ' Each column gets its own style so the alignment it inherits on screen carries into
            ' the printout, such as right-aligned numbers. Font and colour are forced to black
            ' Tahoma 7. Entries are keyed by column Name.
            For i As Integer = 0 To Me.Grid(0).Columns.Count - 1
                Dim ColumnStyle As New DataGridViewCellStyle
                With ColumnStyle
                    .Font = POSFontA
                    .Alignment = Me.Grid(0).Columns(i).InheritedStyle.Alignment
                    .ForeColor = Color.Black
                End With
                cPrinter.ColumnStyles.Add(Me.Grid(0).Columns(i).Name, ColumnStyle)
            Next

            cPrinter.PageNumberOnSeparateLine = True

            cPrinter.FooterFont = cPrinter.TitleFont
            cPrinter.ShowTotalPageNumber = True
            ' Portrait is set explicitly so the layout fits a narrow roll rather than a landscape
            ' page.
            cPrinter.printDocument.PrinterSettings.DefaultPageSettings.Landscape = False
            cPrinter.PageText = "Print Date " & Now.ToShortDateString & " " & Now.ToShortTimeString & " Page "
            If basePOSPreferences.IsMasterDebug Then
                cPrinter.PrintPreviewDataGridView(Me.Grid(0))
            Else
                cPrinter.PrintDataGridView(Me.Grid(0))
            End If
            Me.Grid(0).ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            btnCancel.PerformClick()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        Finally
            BusyPrinting = False
            btnA4Printer.Text = "A4 Printer"
        End Try

    End Sub

#End Region

End Class
