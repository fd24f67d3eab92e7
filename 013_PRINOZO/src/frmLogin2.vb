Imports Dramelio.Controls
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Model.Employees
Imports Dramelio.Financial

''' <summary>
''' Login screen. Creating it loads the financial settings and registers it as the shared
''' POSForms.m_Login form.
''' </summary>
Public Class frmLogin2
    Inherits Dramelio.POS.UI.Forms.frmMasterChild


#Region "Constructors"
    Public Sub New()
        InitializeComponent()
        Me.PosButton1.Visible = False
        Dim emp As New Employee
        Me.pcbBg.Image = My.Resources.Resources.DefaultBackGround
        Me.pcbLogo.Image = My.Resources.Resources.LogoWhite
        ' Settings are loaded once, at construction, before the form is shown.
        Call Dramelio.POS.POSFinaSettings.GetFinancialItems(SettingApplyType.ToCase)
        Call Dramelio.POS.POSFinaSettings.GetFinancialItems(SettingApplyType.ToInvoice)
        ' Stores the startup path in the per-user VB settings under Pos\General\Path.
        SaveSetting("Pos", "General", "Path", Application.StartupPath)
        Dramelio.POS.UI.Forms.POSForms.m_Login = Me
    End Sub
#End Region

#Region "Form Events"
    Private Sub frmLogin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' The timer runs every 60000 ms, so this refresh on activation keeps the clock from
        ' being up to a minute stale. Keep it matching tmr_Tick.
        Me.lblNow.Text = "Version: " & My.Application.Info.Version.ToString & vbNewLine & Now.ToShortDateString & " " & Now.ToShortTimeString
        ' Any failure here is ignored; the company name is read last, so a failed read leaves the
        ' keypad cleared and focused.
        Try
            kpLogin.Text = ""
            Lctl.Focus()
            kpLogin.Focus()
            Me.lblTitle.Text = Dramelio.POS.UI.basePOSPreferences.CompanyInfo.FullName
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing this form shuts down the whole application.
        My.Application.ClosingApp()
    End Sub

    Private ReadOnly Property kpLogin() As gKeyPad
        Get
            Return Me.Lctl.kpLogin
        End Get
    End Property

    Private Sub frmLogin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Lctl.Focus()
        kpLogin.Focus()
    End Sub

    ''' <summary>
    ''' The calculator takes its keys in its pop-up, so the focus goes back to the login pad (whose
    ''' keys type into the focused box) once the tap has given it to the calculator's box.
    ''' </summary>
    Private Sub CalculatorBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalculatorBox1.Enter
        BeginInvoke(New MethodInvoker(Sub() kpLogin.Focus()))
    End Sub

    Private Sub kpLogin_CreditCardRaise(ByVal source As String)
        GAMsgBox.ShowMsgbox("Credit Card Source:" & source, MsgBoxStyle.Information)
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        Me.lblNow.Text = "Version: " & My.Application.Info.Version.ToString & vbNewLine & Now.ToShortDateString & " " & Now.ToShortTimeString
    End Sub

    Public Sub Login(ByVal code As String)
        Lctl.Login(code)
    End Sub

    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dramelio.POS.Controls.BasePOSTools.CheckResolution(Me)
    End Sub

    Private Sub frmLogin_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
    End Sub

#End Region

End Class
