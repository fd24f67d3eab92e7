''' <summary>
''' Scrolls a strip of child controls by moving the whole panel inside its parent: a negative Left
''' (horizontal) or negative Top (vertical) brings later children into view. The Move methods pick a
''' step size, either a page from the parent's free space or one button. They clamp the target
''' between 0 and a negative limit from MaxLeft or MaxTop, then set the position directly or animate
''' it with ScrollLeft, ScrollTop or ScrollBottom. A mouse drag on the panel or on any child also
''' moves it, using the coordinate stored on MouseDown. Every location change raises ScrollChanged,
''' and ResizeAllButtons keeps children stretched to the panel unless the suspendLyt flag is set.
''' </summary>
Public Class ScrollPanelBase
    Inherits FlowLayoutPanel
#Region "Events"

    ''' <summary>
    ''' Raised from the LocationChanged handler, so each animation step and each drag move fires it;
    ''' pos is CurrentPos, a non-negative percentage.
    ''' </summary>
    Public Event ScrollChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal pos As Double)

#End Region


#Region "Properties"

#Region "Properties : Exposed : ScrollButtons"

    ''' <summary>
    ''' When True, the Move methods step by a page (the parent's space left after its other
    ''' controls) instead of by one button.
    ''' </summary>
    Private m_MoveByPage As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property MoveByPage As Boolean
        Get
            Return m_MoveByPage
        End Get
        Set(ByVal value As Boolean)
            m_MoveByPage = value
        End Set
    End Property

    ''' <summary>
    ''' This is the most negative Top the vertical strip may reach: how far the panel overflows its
    ''' parent, less room for two clamped button heights. Example: parent 300 high, panel 800,
    ''' button 40 gives (300 - 800) - 80 = -580. Parent must be set.
    ''' </summary>
    Private ReadOnly Property MaxTop As Integer
        Get
            Return (Me.Parent.Height - Me.Height) - GetButtonHeight() * 2
        End Get
    End Property

    ''' <summary>
    ''' Gives the offset as a percentage of the panel length less 50. Example: Left -225 and Width
    ''' 500 give 225 / 450 * 100 = 50. It stays 0 at the origin or when the length is zero.
    ''' </summary>
    Friend ReadOnly Property CurrentPos As Double
        Get
            Dim d As Double = Nothing
            If Me.IsVertical Then
                If (Me.Top <> 0 AndAlso Me.Height > 0) Then
                    d = (Me.Top / (Me.Height - 50)) * 100
                End If
            Else
                If (Me.Left <> 0 AndAlso Me.Width > 0) Then
                    d = (Me.Left / (Me.Width - 50)) * 100
                End If
            End If

            ' Scroll offsets are normally zero or negative, so the sign is dropped to report a
            ' positive percentage.
            If (d < 0) Then
                d *= -1
            End If

            Return d
        End Get
    End Property

    Private ReadOnly Property MaxBottom As Integer
        Get
            Return Me.Parent.Height - Me.Height - ButtonSize.Height * 2
        End Get
    End Property

    ''' <summary>
    ''' In vertical mode two full ButtonSize widths are reserved. In horizontal mode a full width is
    ''' reserved only after the last drag moved left, otherwise half. Nothing is reserved when
    ''' ButtonSize.Width is 0. Example: parent 400, panel 1000, width 60 gives -660 after a left
    ''' drag, else -630. movingDirection starts at its default, which is not Left, so the half-width
    ''' branch applies until the first leftward drag.
    ''' </summary>
    Private ReadOnly Property MaxLeft As Integer
        Get
            If (Me.IsVertical) Then
                Return (Me.Parent.Width - Me.Width) - ButtonSize.Width * 2
            Else
                If movingDirection = Windows.Forms.TabAlignment.Left Then
                    Return CInt((Me.Parent.Width - Me.Width) - IIf(ButtonSize.Width > 0, ButtonSize.Width, 0))
                Else
                    Return CInt((Me.Parent.Width - Me.Width) - IIf(ButtonSize.Width > 0, ButtonSize.Width / 2, 0))
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' One page is the parent's height minus the heights of all sibling controls, i.e. the room
    ''' this panel gets. With no siblings it is the full parent height. It throws when no parent is
    ''' set.
    ''' </summary>
    Private Function GetPageExactHeight() As Integer
        If Me.Parent Is Nothing Then
            Throw New Exception("Parent Is not set yet")
        End If

        Dim curr As Integer
        For Each ctl As Control In Me.Parent.Controls
            If ctl IsNot Me Then
                curr += ctl.Height
            End If
        Next

        Return Me.Parent.Height - curr
    End Function

    ''' <summary>
    ''' Width counterpart of GetPageExactHeight, summing the widths of the siblings.
    ''' </summary>
    Private Function GetPageExactWidth() As Integer
        If Me.Parent Is Nothing Then
            Throw New Exception("Parent Is not set yet")
        End If

        Dim curr As Integer
        For Each ctl As Control In Me.Parent.Controls
            If ctl IsNot Me Then
                curr += ctl.Width
            End If
        Next

        Return Me.Parent.Width - curr
    End Function

    ''' <summary>
    ''' Reveals later children by lowering Left. Docking is cleared first because a docked control's
    ''' position is controlled by its parent. The step is a page, the first child's width when
    ''' ButtonSize.Width is 0, or ButtonSize.Width.
    ''' </summary>
    Public Sub MoveRight()
        Dim size As Integer
        Dim pos As Integer
        If Me.Dock <> Windows.Forms.DockStyle.None Then
            Me.Dock = DockStyle.None
        End If

        If m_MoveByPage Then
            size = GetPageExactWidth()
        Else

            ' With ButtonSize.Width 0 and no children the step stays 0, so the panel does not
            ' move.
            If ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then
                size = Me.Controls(0).Width
            Else
                size = ButtonSize.Width
            End If
        End If


        ' At the limit the strip wraps back to the start. Example: Left -600, MaxLeft -630, step
        ' 60 gives -660, clamped to -630. The next call finds Left = MaxLeft and jumps to 0.
        If Me.Left = MaxLeft Then
            pos = 0
        Else
            pos = Me.Left - size
            If pos < MaxLeft Then
                pos = MaxLeft
            End If
        End If


        If m_EnableSmoothScroll Then
            ScrollLeft(pos)
        Else
            Me.Left = pos
        End If
    End Sub

    ''' <summary>
    ''' True whenever the panel is off its origin on the scroll axis.
    ''' </summary>
    Friend ReadOnly Property ShowPreviousButton As Boolean
        Get
            If Me.IsVertical Then
                If Me.Top = 0 Then
                    Return False
                Else
                    Return True
                End If
            Else
                If Me.Left = 0 Then
                    Return False
                Else
                    Return True
                End If

            End If
        End Get
    End Property

    ''' <summary>
    ''' Compares exactly against MaxTop or MaxLeft, so any position other than the limit reports
    ''' True.
    ''' </summary>
    Friend ReadOnly Property ShowNextButton As Boolean
        Get
            If Me.IsVertical Then
                If Me.Top = MaxTop Then
                    Return False
                Else
                    Return True
                End If
            Else
                If Me.Left = MaxLeft Then
                    Return False
                Else
                    Return True
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Jumps straight to the start with no animation; LocationChanged still raises ScrollChanged.
    ''' </summary>
    Public Sub MoveFirst()
        If Me.IsVertical Then
            Me.Top = 0
        Else
            Me.Left = 0
        End If
    End Sub

    ''' <summary>
    ''' Only the height is reduced by this panel's padding and margin; the width is the parent's
    ''' width unchanged.
    ''' </summary>
    Private ReadOnly Property ExactParentSize As Size
        Get
            Dim h As Integer = Me.Parent.Height
            Dim w As Integer = Me.Parent.Width

            h -= (Me.Padding.Top + Me.Padding.Bottom)
            h -= (Me.Margin.Top + Me.Margin.Bottom)

            Dim s As New Size(w, h)
            Return s
        End Get
    End Property

    ''' <summary>
    ''' Raises Left toward 0 and never past it. Unlike MoveRight it does not clear Dock or wrap.
    ''' When ButtonSize.Width is 0 the step is 10% of the parent width. Example: parent 500 wide
    ''' gives a step of 50; Left -120 becomes -70, and Left -30 would give 20, clamped to 0.
    ''' </summary>
    Public Sub MoveLeft()
        Dim size As Integer

        If m_MoveByPage Then
            size = GetPageExactWidth()
        Else
            If ButtonSize.Width = 0 Then
                size = CInt(10 * ExactParentSize.Width / 100)
            Else
                size = ButtonSize.Width
            End If
        End If


        Dim pos As Integer = Me.Left + size
        If pos > 0 Then
            pos = 0
        End If

        If m_EnableSmoothScroll Then
            ScrollLeft(pos)
        Else
            Me.Left = pos
        End If
    End Sub

    ''' <summary>
    ''' Animates Left toward newLeft on the UI thread, calling Refresh each pass so every frame is
    ''' painted before the loop goes on. The first step is 10% of the distance, at least 1. Each
    ''' pass then subtracts 1% of newLeft from the step, so for a negative target the step grows.
    ''' Example: 0 to -300 moves by 30 to -30, then by 33 to -63, then by 36, and so on. The loop
    ''' stops once Left reaches or passes the target.
    ''' </summary>
    Private Sub ScrollLeft(ByVal newLeft As Integer)
        Dim fromLeftMode As Boolean
        Dim at As Integer
        Dim limitReached As Boolean

        at = Me.Left

        If Me.Left > newLeft Then
            fromLeftMode = True
            at = CInt((Me.Left - newLeft) * 10 / 100)
        Else
            at = CInt((newLeft - Me.Left) * 10 / 100)
        End If
        If at < 1 Then at = 1

        While limitReached = False
            If fromLeftMode Then
                Me.Left -= at
            Else
                Me.Left += at
            End If

            at = CInt(at - newLeft * 1 / 100)


            If fromLeftMode Then
                limitReached = CBool(IIf(Me.Left <= newLeft, True, False))
            Else
                limitReached = CBool(IIf(Me.Left >= newLeft, True, False))
            End If


            Me.Refresh()
        End While

        ' Snaps to the exact target, because the last step usually overshoots.
        Me.Left = newLeft
    End Sub

    ''' <summary>
    ''' Vertical version of ScrollLeft on Top, used by MoveBottom; the step grows by 1% of the
    ''' target's magnitude each pass when the target is negative.
    ''' </summary>
    Private Sub ScrollBottom(ByVal newBottom As Integer)
        Dim fromTopMode As Boolean
        Dim at As Integer
        Dim limitReached As Boolean

        at = Me.Top

        If Me.Top > newBottom Then
            fromTopMode = True
            at = CInt((Me.Top - newBottom) * 10 / 100)
        Else
            at = CInt((newBottom - Me.Top) * 10 / 100)
        End If
        If at < 1 Then at = 1

        While limitReached = False
            If fromTopMode Then
                Me.Top -= at
            Else
                Me.Top += at
            End If

            at = CInt(at - newBottom * 1 / 100)


            If fromTopMode Then
                limitReached = CBool(IIf(Me.Top <= newBottom, True, False))
            Else
                limitReached = CBool(IIf(Me.Top >= newBottom, True, False))
            End If


            Me.Refresh()
        End While

        ' Removes any overshoot from the last step.
        Me.Top = newBottom
    End Sub

    ''' <summary>
    ''' Same stepping as ScrollBottom, used by MoveTop; the parameter is the target Top despite its
    ''' name.
    ''' </summary>
    Private Sub ScrollTop(ByVal newBottom As Integer)
        Dim fromTopMode As Boolean
        Dim at As Integer
        Dim limitReached As Boolean

        at = Me.Top

        If Me.Top > newBottom Then
            fromTopMode = True
            at = CInt((Me.Top - newBottom) * 10 / 100)
        Else
            fromTopMode = False
            at = CInt((newBottom - Me.Top) * 10 / 100)
        End If
        If at < 1 Then at = 1

        While limitReached = False
            If fromTopMode Then
                Me.Top -= at
            Else
                Me.Top += at
            End If

            at = CInt(at - newBottom * 1 / 100)


            If fromTopMode Then
                limitReached = CBool(IIf(Me.Top <= newBottom, True, False))
            Else
                limitReached = CBool(IIf(Me.Top >= newBottom, True, False))
            End If


            Me.Refresh()
        End While

        Me.Top = newBottom
    End Sub

    ''' <summary>
    ''' Reveals lower children by lowering Top by a page or by the clamped button height, stopping
    ''' at MaxTop without wrapping. Example: Top -560, step 40, MaxTop -580 gives -600, clamped to
    ''' -580.
    ''' </summary>
    Public Sub MoveBottom()
        Dim size As Integer

        If m_MoveByPage Then
            size = GetPageExactHeight()
        Else
            size = GetButtonHeight()
        End If


        Dim pos As Integer = Me.Top - size
        If pos < MaxTop Then
            pos = MaxTop
        End If

        If m_EnableSmoothScroll Then
            ScrollBottom(pos)
        Else
            Me.Top = pos
        End If
    End Sub

    ''' <summary>
    ''' Raises Top by a page or a button height, capped at 0.
    ''' </summary>
    Public Sub MoveTop()
        Dim size As Integer

        If m_MoveByPage Then
            size = GetPageExactHeight()
        Else
            size = GetButtonHeight()
        End If


        Dim pos As Integer = Me.Top + size
        If pos > 0 Then
            pos = 0
        End If

        If m_EnableSmoothScroll Then
            ScrollTop(pos)
        Else
            Me.Top = pos
        End If
    End Sub

    Private Sub ValidateScrollButtons()

    End Sub

    ''' <summary>
    ''' Once the panel has size and a parent, the limit is a quarter of the parent's dimension;
    ''' otherwise it is 40.
    ''' </summary>
    Private ReadOnly Property MaxButtonSize As Size
        Get
            Dim w As Integer = 40
            If Me.Width <> 0 AndAlso Not Me.Parent Is Nothing Then
                w = CInt(Me.Parent.Width / 4)
            End If

            Dim h As Integer = 40
            If Me.Height <> 0 AndAlso Not Me.Parent Is Nothing Then
                h = CInt(Me.Parent.Height / 4)
            End If

            Dim r As New Size(w, h)
            Return r
        End Get
    End Property

    Private ReadOnly Property MinButtonSize As Size
        Get
            Dim w As Integer = 40
            Dim h As Integer = 40

            Dim r As New Size(w, h)
            Return r
        End Get
    End Property

    Private Function GetButtonWidth() As Integer
        Dim currSize As Integer
        If m_ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then
            currSize = Me.Controls(0).Width
        Else
            currSize = m_ButtonSize.Width
        End If
        If currSize > MaxButtonSize.Width Then
            Return MaxButtonSize.Width
        ElseIf currSize < MinButtonSize.Width Then
            Return MinButtonSize.Width
        Else
            Return currSize
        End If
    End Function

    ''' <summary>
    ''' Uses ButtonSize.Height, or the first child's height when that is 0, then clamps it. The
    ''' maximum is checked first, so it wins over the 40 minimum. Example: a parent 120 high gives a
    ''' maximum of 30, so a 50-pixel button steps by 30.
    ''' </summary>
    Private Function GetButtonHeight() As Integer
        Dim currSize As Integer
        If m_ButtonSize.Height = 0 AndAlso Me.Controls.Count > 0 Then
            currSize = Me.Controls(0).Height
        Else
            currSize = m_ButtonSize.Height
        End If

        If currSize > MaxButtonSize.Height Then
            Return MaxButtonSize.Height
        ElseIf currSize < MinButtonSize.Height Then
            Return MinButtonSize.Height
        Else
            Return currSize
        End If
    End Function

    ''' <summary>
    ''' Zero components mean the step falls back to the first child's size; setting this re-fits all
    ''' children.
    ''' </summary>
    Private m_ButtonSize As Size
    <System.ComponentModel.DefaultValue(GetType(Size), "")> _
    Public Property ButtonSize As Size
        Get
            Return m_ButtonSize
        End Get
        Set(ByVal value As Size)
            m_ButtonSize = value
            Me.ResizeAllButtons()
        End Set
    End Property

    ''' <summary>
    ''' Chooses animated movement over a direct position change in every Move method.
    ''' </summary>
    Private m_EnableSmoothScroll As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property EnableSmoothScroll As Boolean
        Get
            Return m_EnableSmoothScroll
        End Get
        Set(ByVal value As Boolean)
            m_EnableSmoothScroll = value
        End Set
    End Property

    ''' <summary>
    ''' The setter returns early on an unchanged value, so reassigning the same orientation keeps
    ''' the scroll position. A real change switches the flow direction, re-fits the children and
    ''' resets the panel to its origin.
    ''' </summary>
    Friend m_IsVertical As Boolean
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsVertical As Boolean
        Get
            Return m_IsVertical
        End Get
        Set(ByVal value As Boolean)
            If m_IsVertical = value Then Return

            m_IsVertical = value
            If value Then
                Me.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
            Else
                Me.FlowDirection = System.Windows.Forms.FlowDirection.LeftToRight
            End If

            ResizeAllButtons()
            Me.Top = 0
            Me.Left = 0
        End Set
    End Property

    ''' <summary>
    ''' Does nothing while suspendLyt is set. Me.SuspendLayout below sets that flag, so any nested
    ''' call during the loop, such as from a size change, returns at once. MyBase.ResumeLayout is
    ''' used because this class's ResumeLayout would call ResizeAllButtons again. The flag is
    ''' therefore cleared by hand in Finally.
    ''' </summary>
    Protected Sub ResizeAllButtons()
        If suspendLyt Then Return

        Try
            Me.SuspendLayout()

            For Each tbl As Control In Me.Controls
                ReseizeButton(tbl)
            Next
        Catch ex As Exception

        Finally

            MyBase.ResumeLayout()
            suspendLyt = False
        End Try

        Me.PerformLayout()

        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Stretches a child across the cross axis. In vertical mode its width matches the panel; in
    ''' horizontal mode its height matches the panel and is also set as MinimumSize. AutoSize is
    ''' turned off first so the explicit size sticks, and Dock is cleared so the flow layout places
    ''' it. Example: a horizontal panel 50 high turns an 80x30 button into 80x50.
    ''' </summary>
    Private Sub ReseizeButton(ByVal btn As Control)
        If btn Is Nothing Then Return
        If btn.AutoSize Then
            btn.AutoSize = False
        End If

        If Me.IsVertical Then

            Dim c As New Size(Me.Width, btn.Height)
            If btn.Size <> c Then
                btn.Size = c
            End If
        Else

            Dim c As New Size(btn.Width, Me.Height)
            If btn.MinimumSize <> c Then
                btn.MinimumSize = c
            End If
            If btn.Size <> c Then
                btn.Size = c
            End If
        End If
        If btn.Dock <> Windows.Forms.DockStyle.None Then btn.Dock = System.Windows.Forms.DockStyle.None
    End Sub

    ''' <summary>
    ''' An index outside the collection throws; removal triggers ControlRemoved, which detaches this
    ''' panel's handlers.
    ''' </summary>
    Public Sub RemoveBtn(ByVal index As Integer)
        Dim ctl As Control = Me.Controls(index)
        Me.Controls.Remove(ctl)
    End Sub

    Public Enum ScrollPanelControlType
        RadioButtons = 0
        Buttons = 1
        Labels = 2

    End Enum

    Private m_CtlType As ScrollPanelControlType
    <System.ComponentModel.DefaultValue(GetType(ScrollPanelControlType), "0")> _
    Public Property ControlsType As ScrollPanelControlType
        Get
            Return m_CtlType
        End Get
        Set(ByVal value As ScrollPanelControlType)
            m_CtlType = value
        End Set
    End Property


#End Region

#End Region

    ''' <summary>
    ''' Set by SuspendLayout and cleared by either ResumeLayout overload, which then re-fits all
    ''' children. These methods hide the base ones without overriding them, so calls made through a
    ''' base-class reference skip the flag.
    ''' </summary>
    Private suspendLyt As Boolean
    Public Sub SuspendLayout()
        MyBase.SuspendLayout()
        suspendLyt = True
    End Sub

    Public Sub ResumeLayout()
        MyBase.ResumeLayout()
        suspendLyt = False
        ResizeAllButtons()
    End Sub

    Public Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        suspendLyt = False
        ResizeAllButtons()
    End Sub

    ''' <summary>
    ''' Re-fits a child when it becomes visible. Hiding a child detaches this handler, so a later
    ''' reshow of that child is not re-fitted here.
    ''' </summary>
    Private Sub ctl_VisbilityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ctl As Control = CType(sender, Control)
        If Not ctl.Visible Then
            RemoveHandler ctl.VisibleChanged, AddressOf ctl_VisbilityChanged
        Else
            ReseizeButton(ctl)
        End If
    End Sub

    ''' <summary>
    ''' Handlers are removed before being added, so re-adding the same control never subscribes
    ''' twice. The shared mouse handlers let a drag that starts on any child scroll the panel. While
    ''' suspended, layout and re-fitting wait for ResumeLayout.
    ''' </summary>
    Private Sub ScrollPanel_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        Dim ctl As Control = e.Control

        RemoveHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        RemoveHandler e.Control.MouseUp, AddressOf tblCats_MouseUP
        RemoveHandler e.Control.MouseMove, AddressOf tblCats_MouseMove

        RemoveHandler ctl.VisibleChanged, AddressOf ctl_VisbilityChanged
        AddHandler ctl.VisibleChanged, AddressOf ctl_VisbilityChanged
        AddHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        AddHandler e.Control.MouseUp, AddressOf tblCats_MouseUP
        AddHandler e.Control.MouseMove, AddressOf tblCats_MouseMove

        e.Control.AllowDrop = True
        If suspendLyt Then Return
        Me.PerformLayout()

        ResizeAllButtons()
    End Sub

    Private Sub ScrollPanel_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        RemoveHandler e.Control.VisibleChanged, AddressOf ctl_VisbilityChanged
        RemoveHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        RemoveHandler e.Control.MouseUp, AddressOf tblCats_MouseUP
        RemoveHandler e.Control.MouseMove, AddressOf tblCats_MouseMove
    End Sub

    ''' <summary>
    ''' Keeps children stretched to the panel's new size.
    ''' </summary>
    Private Sub MDISwitcherPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ResizeAllButtons()
    End Sub


    Private Sub ctl_removed(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        RemoveBtn(CInt(e.Control.Tag))
    End Sub

    ''' <summary>
    ''' True between MouseDown and MouseUp on the panel or any child; MouseMove only scrolls while
    ''' it is set.
    ''' </summary>
    Private isPressed As Boolean

    ''' <summary>
    ''' Press coordinate on the scroll axis, relative to whichever control received the MouseDown.
    ''' </summary>
    Private OrgValue As Integer

    ''' <summary>
    ''' Last horizontal drag direction, read by MaxLeft to choose how much button room to reserve.
    ''' </summary>
    Private movingDirection As TabAlignment

    Private m_BtnPressed As Boolean

    Private Sub tblCats_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        isPressed = True
        If Me.IsVertical Then
            OrgValue = e.Y
        Else
            OrgValue = e.X
        End If
    End Sub

    Private Sub tblCats_MouseUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isPressed = False
    End Sub

    ''' <summary>
    ''' OrgValue is never updated. The control under the pointer moves with the panel, so after each
    ''' move the pointer's relative coordinate returns toward OrgValue, and diff measures only the
    ''' motion since the last move. Example: Left -100, pressed at X 100, pointer now at 90 gives
    ''' diff 10 and a target of -110. A target is applied only within [limit, 0).
    ''' </summary>
    Private Sub tblCats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If isPressed Then
            If Me.IsVertical Then
                Dim topLimit As Integer = Me.MaxTop
                Dim diff As Integer = OrgValue - e.Y
                If ((Me.Top - diff) >= topLimit AndAlso (Me.Top - diff) < 0) Then
                    Me.Top = (Me.Top - diff)
                End If
            Else
                Dim leftLimit As Integer = Me.MaxLeft
                Dim diff As Integer = OrgValue - e.X
                If ((Me.Left - diff) >= leftLimit AndAlso (Me.Left - diff) < 0) Then
                    Dim pos As Integer = (Me.Left - diff)
                    If Me.Left > pos Then
                        movingDirection = Windows.Forms.TabAlignment.Left
                        Console.WriteLine("moving left " & movingDirection & " " & sender.name)
                    Else
                        movingDirection = Windows.Forms.TabAlignment.Right
                        Console.WriteLine("moving right " & movingDirection & " " & sender.name)
                    End If
                    ' Snaps to the origin when the target lies within a quarter of
                    ' ButtonSize.Width of it. Example: width 60 makes any target above -15 become
                    ' 0.
                    If pos > -(Me.ButtonSize.Width / 4) Then
                        pos = 0
                    End If
                    Me.Left = pos
                End If
            End If

            ' Children are repainted after a drag move.
            For Each ctl As Control In Me.Controls
                ctl.Invalidate()
            Next
        End If
    End Sub

    ''' <summary>
    ''' AutoSize lets the panel grow to fit its children so it can overflow its parent. Scrollbars
    ''' are off because scrolling is done by moving the panel itself.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ControlsType = ScrollPanelControlType.RadioButtons
        Me.FlowDirection = System.Windows.Forms.FlowDirection.LeftToRight
        Me.AutoScroll = False
        Me.HScroll = False
        Me.VScroll = False
        Me.AutoSize = True
    End Sub

    ''' <summary>
    ''' Forces the panel back to undocked with AutoScroll off on every invalidation, so its Left and
    ''' Top stay free to change.
    ''' </summary>
    Private Sub ScrollPanel_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        If Me.Dock <> System.Windows.Forms.DockStyle.None Then
            Me.Dock = System.Windows.Forms.DockStyle.None
        End If
        Me.AutoScroll = False
    End Sub

    Private Sub ScrollPanel_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        RaiseEvent ScrollChanged(Me, e, Me.CurrentPos)
    End Sub
End Class
