''' <summary>
''' Shows the raw text that would go to a printer, in a fixed-width font.
''' </summary>
Public Class FrmPrintDebugPreview
    Inherits frmMasterDialog

    Public WithEvents txtPrint As New TextBox

    Public Sub New()
        MyBase.New()
        Me.Text = "Print Preview"
        Me.ClientSize = New Size(480, 640)
        txtPrint.Multiline = True
        txtPrint.ReadOnly = True
        txtPrint.ScrollBars = ScrollBars.Both
        txtPrint.WordWrap = False
        txtPrint.Font = New Font(FontFamily.GenericMonospace, 10.0!)
        txtPrint.Dock = DockStyle.Fill
        Me.Controls.Add(txtPrint)
    End Sub
End Class
