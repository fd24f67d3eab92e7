' Shows a form with an optional entry animation chosen from FormAnimType, stored in m_Anim by the
' Show and ShowDialog overloads. m_Anim must be set before prepareAnimation runs, because
' prepareAnimation and AnimateIn both read it. prepareAnimation sets the starting opacity or
' position, forces the window handle to exist, and queues AnimateIn on the thread pool. AnimateIn
' then marshals itself back to the UI thread through Invoke and steps Left or Opacity in a loop,
' calling Refresh so each fade step is repainted. Only the FadeIn and SlideFromRight cases change
' anything.
Partial Public Class FormBase
    Public Enum FormAnimType
        None = 0
        Juggle
        SlideFromRight
        SlideFromLeft
        SlideFromTop
        SlideFromBottom
        FadeIn
    End Enum

    Private m_Anim As FormAnimType

    Private thShowing As System.Threading.Thread

    ''' <summary>
    ''' The start state is applied before the base Show, so the form first appears already
    ''' transparent or off screen.
    ''' </summary>
    Public Overloads Sub Show(ByVal AnimationType As FormAnimType)
        m_Anim = AnimationType
        prepareAnimation()
        MyBase.Show()
    End Sub
    
    Private Delegate Sub delg()

    Private Sub AnimateIn()


        ' When called from the queued pool thread, this re-enters on the UI thread, and Invoke
        ' blocks the pool thread until the animation finishes.
        If InvokeRequired Then
            Dim d As New delg(AddressOf AnimateIn)
            Invoke(d)
        Else

            Select Case m_Anim
                Case FormAnimType.None
                Case FormAnimType.SlideFromRight

                    ' The target X is half the working width minus a quarter of the form's width.
                    ' For example, a width of 1920 and a form of 800 give 760.
                    Dim scrnx As Single = My.Computer.Screen.WorkingArea.Width / 2 - (Me.Width / 4)
                    Dim scrny As Single = My.Computer.Screen.WorkingArea.Height / 2 - (Me.Height / 4)
                    Dim SourcePoint As New PointF(scrnx, scrny)
                    Me.Left = My.Computer.Screen.WorkingArea.Width

                    Dim leftStep As Double
                    ' Each pass moves half the remaining gap. Floor on a negative gap rounds away
                    ' from zero, so every step moves at least one pixel: 1920, 1340, 1050, 905,
                    ' 832 and so on, stopping once Left is within one pixel of the target.
                    Do Until Me.Left <= SourcePoint.X + 1
                        leftStep = SourcePoint.X - Me.Left
                        leftStep = CDbl(Decimal.Floor(CType(leftStep * 50 / 100, Decimal)))
                        Me.Left = Me.Left + leftStep
                    Loop

                Case FormAnimType.SlideFromLeft


                Case FormAnimType.SlideFromTop


                Case FormAnimType.SlideFromBottom


                Case FormAnimType.FadeIn
                    Do Until Me.Opacity = 1
                        Dim opacityStep As Double
                        opacityStep = 1 - Me.Opacity
                        ' Each pass adds half the remaining amount, rounded up to the next hundredth,
                        ' so opacity rises in steps and reaches 1.
                        opacityStep = CDbl(Decimal.Ceiling(CType(opacityStep * 50, Decimal))) / 100
                        Me.Opacity = Me.Opacity + opacityStep
                        Me.Refresh()
                    Loop

            End Select
        End If
    End Sub

    Private Sub prepareAnimation()
        Select Case m_Anim
            Case FormAnimType.None
            Case FormAnimType.FadeIn
                MyBase.Opacity = 0
            Case FormAnimType.SlideFromRight
                MyBase.Left = My.Computer.Screen.WorkingArea.Width
        End Select

        ' The window handle must exist so the queued animation is marshalled to the UI thread.
        Dim hwnd As IntPtr = Me.Handle
        ' AnimateIn runs as the work item, and the pool's state argument is ignored.
        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf AnimateIn)
    End Sub

    Public Overloads Function ShowDialog(ByVal AnimationType As FormAnimType) As System.Windows.Forms.DialogResult
        m_Anim = AnimationType
        ' Passing Nothing as the owner lets the base ShowDialog pick its default owner.
        Return ShowDialog(Nothing, AnimationType)
    End Function

    Public Overloads Function ShowDialog(ByVal Owner As System.Windows.Forms.IWin32Window, ByVal AnimationType As FormAnimType) As System.Windows.Forms.DialogResult
        m_Anim = AnimationType
        prepareAnimation()
        Return MyBase.ShowDialog(Owner)
    End Function


End Class
