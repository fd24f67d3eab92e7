' Polls the cursor on a System.Timers.Timer whose ticks run on this control's thread, and tracks
' whether the cursor is inside an assigned Control, minus a 10-pixel strip at its right and bottom
' edges. While the cursor is outside, MouseLeaveControl is raised on every tick. While Enabled, a
' counter that grows by 2 per tick raises Action once it reaches ActionSecs. Start and Stopx reset
' the counter and switch the timer on or off, and Label1 shows diagnostics and sizes the control.
Imports System.Timers

<CLSCompliant(True)> Public Class MouseLocator

    Public Event Action(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' With the default of 10, the counter runs 3, 5, 7, 9, 11 after Start, so Action fires on the
    ''' fifth tick; later cycles run 2 to 10, again five ticks, which is 25 seconds at a 5000 ms
    ''' interval.
    ''' </summary>
    Private mActionSecs As Integer = 10
    Public CurrentSec As Integer = 1
    Private Working As Boolean = True
    Private busy As Boolean
    ''' <summary>
    ''' Set by each tick from the rectangle test and cleared straight away by mControl's MouseEnter.
    ''' </summary>
    Private Out As Boolean = False

    Private m_AutoStart As Boolean

    Property ActionSecs() As Integer
        Get
            Return mActionSecs
        End Get
        Set(ByVal value As Integer)
            mActionSecs = value
        End Set
    End Property

    Property ShowCursorLoaction() As Boolean
        Get
            Return Label1.Visible
        End Get
        Set(ByVal value As Boolean)
            Label1.Visible = value
        End Set
    End Property

    ReadOnly Property IsMouseOutOfControl() As Boolean
        Get
            Return Out
        End Get
    End Property

    ReadOnly Property IsMouseInControl() As Boolean
        Get
            Return Not Out
        End Get
    End Property

    Private Sub MouseLocator_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    End Sub

    Property [Enabled]() As Boolean
        Get
            Return Working
        End Get
        Set(ByVal value As Boolean)
            Working = value
            If value = True Then
                Start()
            Else
                Stopx()
            End If
        End Set
    End Property

    Private Delegate Function GetControlPointDelegate(ByVal Ctl As Control) As Point

    ''' <summary>
    ''' Only ever called with mControl, so it returns that control's top-left corner in screen
    ''' coordinates.
    ''' </summary>
    Private Function GetControlPoint(ByVal Ctl As Control) As Point
        ' When called off the control's thread, PointToScreen is marshalled to that thread
        ' with Invoke.
        If Ctl.InvokeRequired Then
            Dim d As New GetControlPointDelegate(AddressOf GetControlPoint)
            Return Ctl.Invoke(d, New Object() {Ctl})
        Else
            Return mControl.PointToScreen(New Point(0, 0))
        End If
    End Function

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Skips a tick while the previous one is still running.
        If busy = True Then Return
        Try
            busy = True
            Dim CursorLoc As Point = Cursor.Position

            If Working Then
                If Label1.Visible Then Label1.Text = CursorLoc.X.ToString & "X , " & CursorLoc.Y.ToString & " Y |  S:" & (mActionSecs - CurrentSec)
                CurrentSec = CurrentSec + 2
                If ActionSecs <= CurrentSec Then
                    RaiseEvent Action(Me, New EventArgs())
                    CurrentSec = 0
                End If
            Else
                If Label1.Visible Then Label1.Text = CursorLoc.X.ToString & "X , " & CursorLoc.Y.ToString & " Y "
            End If
            ' With no live control assigned, a tick only updates the counter and the label.
            If mControl Is Nothing Then Return
            If mControl.IsDisposed Then Return

            Dim CtlP As New Point
            CtlP = GetControlPoint(mControl)

            ' Once a control is assigned, this replaces the earlier label text with the Out state
            ' and both positions.
            Label1.Text = Out.ToString & " "
            Label1.Text &= CursorLoc.X.ToString & "x, " & CursorLoc.Y.ToString & "y "
            Label1.Text &= "/ " & CtlP.X.ToString & "x, " & CtlP.Y.ToString & "y "

            ' For a control at (100, 200) sized 50 by 30, the cursor counts as inside only when X
            ' is strictly between 100 and 140 and Y is strictly between 200 and 220.
            Dim w As Integer = CtlP.X + mControl.Width - 10
            Dim h As Integer = CtlP.Y + (mControl.Height) - 10

            If (CursorLoc.X > CtlP.X And CursorLoc.X < w And CursorLoc.Y > CtlP.Y And CursorLoc.Y < h) Then

                Out = False

            Else

                ' Raised on every tick spent outside, not only on the change from inside to
                ' outside.
                RaiseEvent MouseLeaveControl(Me, e)
                Out = True

            End If
        Catch ex As Exception
        Finally
            ' Any exception in the tick is caught and dropped, and busy is always cleared so later
            ' ticks still run.
            busy = False
        End Try
    End Sub

    Property AutoStart() As Boolean
        Get
            Return m_AutoStart
        End Get
        Set(ByVal value As Boolean)
            m_AutoStart = value
            ' Setting this to false does not stop a timer that is already running.
            If value = True Then
                Start()
            End If
        End Set
    End Property

    Public Sub Start()
        CurrentSec = 1
        Working = True
        aTimer.Enabled = True
        aTimer.Start()
    End Sub

    Public Sub Stopx()
        CurrentSec = 1
        Working = False
        aTimer.Stop()
        aTimer.Enabled = False

    End Sub

    Private Sub Label1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.TextChanged
        ' Sets the control's size from the label's size each time the text changes.
        Me.Width = Label1.Width + 30
        Me.Height = Label1.Height + 30
    End Sub

    Dim WithEvents mControl As Control
    Property Control() As Control
        Get
            Return mControl
        End Get
        Set(ByVal value As Control)
            mControl = value
        End Set
    End Property
    Public Event MouseLeaveControl(ByVal sender As Object, ByVal e As EventArgs)
    Private Sub MouseLocator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub mControl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mControl.MouseEnter
        Out = False
    End Sub
    Private aTimer As System.Timers.Timer
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' SynchronizingObject makes Elapsed run on this control's thread. The 5000 ms interval
        ' replaces the 10000 ms given here, and the timer stays off until Start is called.
        aTimer = New System.Timers.Timer(10000)
        AddHandler aTimer.Elapsed, New ElapsedEventHandler(AddressOf Timer1_Tick)
        aTimer.AutoReset = True
        aTimer.SynchronizingObject = Me
        aTimer.Interval = 5000
        aTimer.Enabled = False
        aTimer.Stop()

    End Sub
End Class
