Imports System.Windows.Forms

Imports Dramelio.POS
Public Class frmAdminEmps

    Public Sub New()
        InitializeComponent()
        DisposeForm = False
        ' The window's own close: a standalone window refuses the title-bar close.
        Dim pnlClose As New Panel With {.Dock = DockStyle.Top, .Height = 43}
        pnlClose.Controls.Add(New Dramelio.POS.UI.POSButton With {.Text = "X", .Dock = DockStyle.Right, .Width = 50, .DialogResult = DialogResult.Cancel})
        Controls.Add(pnlClose)
    End Sub

    Public Sub RefreshReports()
        ' Passes the refresh to the employee panel docked to fill the window.
        Me.ECenter.RefreshReports()
    End Sub
End Class
