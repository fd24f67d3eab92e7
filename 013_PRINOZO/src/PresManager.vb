Imports Dramelio.Common
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Holds the program's screens (home screen, admin center), the connection string the data layer
''' asks for, and the automatic log-off.
''' </summary>
Public Class PresManager

    Public Shared Connectionstring As String
    Private Shared m_AdminHome As frmAdminHome
    Private Shared m_HomeForm As frmHome

    Shared Sub New()
        ' A screen that must not be logged off (SuspendLoggOff) stops the log-off clock while it shows.
        AddHandler CommonPOSTools.LoggOfTimerChanged, AddressOf LoggOffTimerChanged
        AddHandler basePOSPreferences.LogOffTimeOut, AddressOf POSForms.GoBackToLogin
    End Sub

    ''' <summary>
    ''' Answers Services.GettingConnectionString while no connection string is set, with the
    ''' program's ConnectionString setting.
    ''' </summary>
    Public Shared Sub Connectionstring_Getting(ByVal sender As Object, ByRef CurrentConnectionString As String)
        If CurrentConnectionString = "" Then
            If Connectionstring = "" Then Connectionstring = My.Settings.ConnectionString
            CurrentConnectionString = Connectionstring
        End If
    End Sub

    Public Shared ReadOnly Property AdminHome() As frmAdminHome
        Get
            If m_AdminHome Is Nothing OrElse m_AdminHome.IsDisposed Then m_AdminHome = New frmAdminHome
            Return m_AdminHome
        End Get
    End Property

    ''' <summary>
    ''' The home screen of the employee logged in; it disposes itself at log-off, and the next
    ''' login gets a new one.
    ''' </summary>
    Public Shared ReadOnly Property HomeForm() As frmHome
        Get
            If m_HomeForm Is Nothing OrElse m_HomeForm.IsDisposed Then m_HomeForm = New frmHome
            Return m_HomeForm
        End Get
    End Property

    Public Shared Sub ShowHome()
        basePOSPreferences.ResetTimer()
        POSForms.ShowForm(HomeForm)
        HomeForm.RefreshInterface()
    End Sub

    ''' <summary>
    ''' Logs off now: the home screen closes and the login screen shows, as at the time-out.
    ''' </summary>
    Public Shared Sub LogOff()
        basePOSPreferences.RaiseLogOffEvent()
    End Sub

    Public Shared Sub SuspendLoggOff()
        basePOSPreferences.StopTimer()
    End Sub

    Public Shared Sub ResetLoggOff()
        basePOSPreferences.StartTimer()
    End Sub

    Private Shared Sub LoggOffTimerChanged(ByVal sender As Object, ByVal Enabled As Boolean)
        If Enabled Then ResetLoggOff() Else SuspendLoggOff()
    End Sub
End Class
