Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' The window each panel of the admin center opens in (frmAdminHome.ActivateTabByCtl): a title bar
''' above the panel, whose Close button leaves the admin center for the home screen.
''' </summary>
Public Class frmAdminChild
    Inherits frmMaster

    Public ReadOnly lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 40, .TextAlign = ContentAlignment.MiddleLeft, _
        .Font = New Font("Verdana", 14.25!, FontStyle.Bold), .ForeColor = Color.White, .BackColor = Color.SlateGray}
    Private WithEvents btnClose As New POSButton With {.Dock = DockStyle.Right, .Width = 50, .Text = "X"}

    Public Sub New()
        MyBase.New()
        lblTitle.Controls.Add(btnClose)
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

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.MdiParent.Hide()
    End Sub
End Class
