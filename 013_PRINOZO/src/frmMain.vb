Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' The program's main window: the MDI shell every POS screen opens in (POSForms.m_GlobalMDIParent).
''' It opens on the login screen, which is also the screen it falls back to.
''' </summary>
Public Class frmMain
    Inherits frmBaseMDI

    Public Sub New()
        MyBase.New()
        Me.IsMdiContainer = True
        Me.Text = "PRINOZO"
        Me.BackColor = basePOSPreferences.DefaultBackColor
        POSForms.m_GlobalMDIParent = Me
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DefaultChild = My.Forms.frmLogin2
        POSForms.ShowForm(DefaultChild, False)
    End Sub
End Class
