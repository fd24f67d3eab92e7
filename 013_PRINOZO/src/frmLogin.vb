' Login form whose constructor loads invoice and case financial settings, saves the startup path,
' registers itself in POSForms.m_Login and starts a timer that refreshes the version and clock
' label; every login attempt, typed or passed in, goes to the embedded Lctl control.
Imports Dramelio.POS.UI.Forms

Public Class frmLogin

    Public Sub New()
        InitializeComponent()

        pcbBg.Image = My.Resources.Resources.DefaultBackGround
        pcbLogo.Image = My.Resources.Resources.LogoWhite
        Dramelio.POS.POSFinaSettings.GetFinancialItems(Dramelio.Financial.SettingApplyType.ToInvoice)
        Dramelio.POS.POSFinaSettings.GetFinancialItems(Dramelio.Financial.SettingApplyType.ToCase)
        ' Records the application folder under the Pos/General/Path key of the Visual Basic
        ' application settings.
        SaveSetting("Pos", "General", "Path", Application.StartupPath)
        POSForms.m_Login = Me

        tmr.Enabled = True
    End Sub
    Private Sub frmLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Lctl.Focus()
        Lctl.kpLogin.Focus()
    End Sub

    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' Rebuilds the same text as the Load handler, so the shown time advances on each tick.
        lblNow.Text = "Version: " + My.Application.Info.Version.ToString + vbCrLf + Now.ToShortDateString + " " + Now.ToShortTimeString

    End Sub

    Public Sub Login(ByVal code As String)
        Lctl.Login(code)
    End Sub
    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any exception in this setup is caught and ignored, so the form still opens.
        Try
            Lctl.kpLogin.Text = ""
            Lctl.Focus()
            Lctl.kpLogin.Focus()
            lblNow.Text = "Version: " + My.Application.Info.Version.ToString + vbCrLf + Now.ToShortDateString + " " + Now.ToShortTimeString
            lblTitle.Text = Dramelio.POS.UI.basePOSPreferences.CompanyInfo.FullName
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Lctl.Login(Lctl.kpLogin.Text)
    End Sub
End Class
