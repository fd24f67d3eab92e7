' Home screen of the point-of-sale shell: a navigator panel, plus a header label showing the
' logged-in user, weekday, date and time, with the form and navigator kept in the header's colour.
' It listens for the shared log-off timeout and disposes itself when that fires. RefreshInterface
' rebuilds the navigator, hides the form when no employee is logged in and applies this machine's
' gradient colours. Opening a table form suspends log-off and closing it resets log-off.
#Region " Imports "

Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.SystemInformation
Imports Dramelio.Common
Imports Dramelio.POS
Imports Dramelio.POS.Controls.Admin
Imports Dramelio.POS.Controls.Admin.UI
Imports Dramelio.POS.Controls.Base
Imports Dramelio.POS.Reseources
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms

#End Region

Public Class frmHome
    Inherits frmMasterChild

#Region "Window Events"
    Public Sub New()
        SndColor = Color.FromArgb(10, 18, 31)
        InitializeComponent()
        ' The handler added here is removed in frmHome_Disposed, so the shared timeout stops
        ' reaching this form once it is disposed.
        AddHandler basePOSPreferences.LogOffTimeOut, AddressOf LogOFfEvent
        basePOSPreferences.StartTimer()
        basePOSPreferences.ResetTimer()
        MyBase.DoubleBuffered = True
        ' Setting this colour raises lblName_BackColorChanged, which copies it to the form and
        ' RightNavigator1.
        lblName.BackColor = Color.FromArgb(90, 109, 128)
        POSForms.m_HomeForm = Me
    End Sub

#End Region

    Private initBefore As Boolean
    Dim SndColor As Color
    Private chked As Boolean

    Private Sub POSInit()
        ' The Contains check keeps a repeated call from adding the navigator twice.
        If Not lyt.PanelControls.Contains(RightNavigator1) Then lyt.PanelControls.Add(RightNavigator1)
        RightNavigator1.BackColor = lblName.BackColor
        lyt.BorderColor = basePOSPreferences.DefaultBackColor
        Me.BackColor = lblName.BackColor
        lyt.ShowStylesButtons = False
    End Sub
    ''' <summary>
    ''' The auto-close bar's timer runs only while this form is active and stops in Deactivate.
    ''' </summary>
    Private Sub frmHome_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        AutoCloseControl.TimerEnabled = True
    End Sub
    Private Sub frmHome_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        RemoveHandler basePOSPreferences.LogOffTimeOut, AddressOf LogOFfEvent
    End Sub
    Private Sub frmHome_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        AutoCloseControl.TimerEnabled = False
    End Sub
    Private Sub frmHome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The height is read before AutoSize is turned off, so the label keeps the height it had
        ' while autosized.
        Dim hi As Integer = Me.lblName.Height
        lblName.AutoSize = False
        lblName.Height = hi
        ResetTimer()

    End Sub
    Private Sub lblName_BackColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblName.BackColorChanged
        Me.BackColor = lblName.BackColor
        RightNavigator1.BackColor = lblName.BackColor
        tblContainer.BackColor = Color.Transparent
    End Sub
    Private Sub LoggOffBLK1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AutoCloseControl.VisibleChanged
        ' Pins the bar to the bottom-right as an 8-pixel strip one third of the form wide, e.g.
        ' width 1024 gives 341 wide at left 683.
        AutoCloseControl.Height = 8
        AutoCloseControl.Top = Me.Height - AutoCloseControl.Height
        AutoCloseControl.Width = CInt(Math.Round(Me.Width / 3))
        AutoCloseControl.Left = Me.Width - AutoCloseControl.Width
    End Sub
    Private Sub LogOFfEvent()
        ' Dispose raises Disposed, which unhooks this handler; an already disposed form only
        ' resets the timer.
        If Not Me.IsDisposed Then Me.Dispose() Else ResetTimer()
    End Sub
    Private Sub lyt_TableFormEnter() Handles lyt.TableFormEnter
        PresManager.SuspendLoggOff()
    End Sub
    Private Sub lyt_TableFormExit() Handles lyt.TableFormExit
        PresManager.ResetLoggOff()
    End Sub
    Sub RefreshInterface()
        Try

            Try

                ' Navigator failures are swallowed so the login check and header update still run.
                Me.RightNavigator1.BuildInterface()
                lyt.Refresh()
            Catch ex As Exception

            End Try
            If Not IsEmployeeLoggedIn(False) Then
                Try : Me.Hide()
                Catch ex As Exception

                End Try
                Exit Sub
            End If
            ' Builds text like the user name, three spaces, the weekday, the short date and the
            ' short time.
            lblName.Text = CurrentUser.Name & "   "
            lblName.Text &= Today.ToString(" dddd ") & " "
            lblName.Text &= Today.ToShortDateString()
            lblName.Text &= " " & Now.ToShortTimeString
            AutoCloseControl.Value = AutoCloseControl.Maximum
            If lyt.Color1 <> Color.FromArgb(thisMachineSettings.HomeStartColor) Then lyt.Color1 = Color.FromArgb(thisMachineSettings.HomeStartColor)
            If lyt.Color2 <> Color.FromArgb(thisMachineSettings.HomeEndColorColor) Then lyt.Color2 = Color.FromArgb(thisMachineSettings.HomeEndColorColor)
            ' Start and end colours are already applied above; when they match, BackColor is set
            ' too so the panel shows a single flat colour.
            If Color.FromArgb(thisMachineSettings.HomeStartColor) = Color.FromArgb(thisMachineSettings.HomeEndColorColor) Then
                lyt.Color1 = Color.FromArgb(thisMachineSettings.HomeStartColor)
                lyt.Color2 = Color.FromArgb(thisMachineSettings.HomeStartColor)
                lyt.BackColor = lyt.Color1
            End If
            Me.RightNavigator1.Margin = New Padding(2)
            lblName.BackColor = Color.FromArgb(48, 64, 80)
            ' The extra layout refresh happens once per form instance.
            If Not initBefore Then lyt.Refresh() : initBefore = True
            Me.RightNavigator1.RefreshClockInOut()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally

        End Try
    End Sub
    Private Sub ResetTimer()
        basePOSPreferences.ResetTimer()
    End Sub
    Private Sub StartingFixing(ByVal value As Integer, ByVal caption As String)
        basePOSPreferences.ShowBaseProgress(value, caption)
    End Sub
    Private Sub StepinggFixing(ByVal value As Integer, ByVal caption As String)
        Dramelio.POS.Controls.POSPreferences.UpdateProgress(value, caption)
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' Base SizeChanged handling runs only when the size actually differs from the last one
        ' recorded.
        If prevSize.Equals(Me.Size) Then
        Else
            prevSize = Me.Size
            MyBase.OnSizeChanged(e)
        End If
    End Sub
End Class
