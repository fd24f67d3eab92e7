Imports Dramelio.Controls
Imports Dramelio.Model.Employees
Imports Dramelio.POS.UI.Forms

''' <summary>
''' The login pad of the login screen: an employee types the code (PIN) on kpLogin and presses
''' Enter. A known code opens the home screen; any other is refused with a message.
''' </summary>
Public Class LoginControl
    Inherits UserControl

    Public WithEvents kpLogin As New gKeyPad With {.Dock = DockStyle.Fill, .PasswordChar = "*"c, _
        .ShowHeader = True, .FirstTitle = "Enter your code", .ShowFooter = True, .ShowEnter = True, .ShowCancel = True}

    Public Sub New()
        Me.Controls.Add(kpLogin)
    End Sub

    Private Sub kpLogin_EnterClicked(ByVal Value As Decimal, ByVal cboIndex As Integer) Handles kpLogin.EnterClicked
        Login(kpLogin.Text)
    End Sub

    Private Sub kpLogin_CancelClicked(ByVal sender As Object, ByVal e As EventArgs) Handles kpLogin.CancelClicked
        kpLogin.Text = ""
    End Sub

    Public Sub Login(ByVal code As String)
        Try
            Employee.AuthnicateUser(code)
            PresManager.ShowHome()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        Finally
            kpLogin.Text = ""
        End Try
    End Sub
End Class
