' Previews a report as plain text and then prints it. On load, the printer strings of the owning
' ReportPrinter's non-empty grids are joined into one text box. The print button sends that text,
' under the report title, to the receipt station and then closes through the cancel handler. The
' parameterless constructor leaves the owner unset, so the handlers only work through the
' constructor that takes a ReportPrinter.
Imports Dramelio.Data
Imports Dramelio.API
Imports Dramelio.POS.UI
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms
Public Class ReportPrinterPreview
    Inherits Dramelio.POS.UI.Forms.frmMasterDialog
    Sub New()
        MyBase.New()
        InitializeComponent()
        Me.btnCancel.Image = My.Resources.Close_48
        Me.btnA4Printer.Image = My.Resources.Printer_48
        Me.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
    End Sub
    Sub New(ByVal Prt As ReportPrinter)
        MyBase.New()
        InitializeComponent()
        Me.btnCancel.Image = My.Resources.Close_48
        Me.btnA4Printer.Image = My.Resources.Printer_48
        Me.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
        ' Owner supplying the grids, report title and disposal that the handlers use.
        m_Parent = Prt
    End Sub

    Private m_Parent As ReportPrinter
    Public ReadOnly Property ParentPrinter() As ReportPrinter
        Get
            Return m_Parent
        End Get

    End Property
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Disposes the owning printer rather than only this form.
        Me.ParentPrinter.Dispose()
    End Sub

    Private Sub ReportPrinterPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.txtPrint.Text = ""
            For i As Integer = 0 To Me.ParentPrinter.Grid.Length - 1
                ' Grids with no rows are skipped, so they add no text.
                If Me.ParentPrinter.Grid(i).Rows.Count > 0 Then
                    Me.txtPrint.Text = Me.txtPrint.Text & Me.ParentPrinter.Grid(i).GetPrinterString(thisMachineSettings.RecieptStation)
                End If
            Next
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnA4Printer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnA4Printer.Click
        Try
            ' Prints the text box's current contents, not the grids again.
            POSPrinter.PrintREport(Me.ParentPrinter.Report.ReportTitle, "", Me.txtPrint.Text, thisMachineSettings.RecieptStation, Nothing, False)
            ' Reuses the cancel handler so that printing ends with the same disposal.
            Me.btnCancel.PerformClick()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
