''' <summary>
''' The program's splash screen (My.Application.SplashScreen): the base splash, on whose progress
''' bar and status line the startup sequence reports its steps.
''' </summary>
Public Class frmSplash
    Inherits Dramelio.POS.UI.Forms.frmBaseSplash

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.BackColor = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
    End Sub
End Class
