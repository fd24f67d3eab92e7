Imports System.Windows.Forms

Imports Dramelio.POS
Public Class frmAdminEmps

    Public Sub New()
        InitializeComponent()
        DisposeForm = False
        ' The window's own close: a standalone window refuses the title-bar close.
        Controls.Add(Dramelio.POS.UI.Forms.BaseControl.CloseStrip())
    End Sub

    Public Sub RefreshReports()
        ' Passes the refresh to the employee panel docked to fill the window.
        Me.ECenter.RefreshReports()
    End Sub
End Class
