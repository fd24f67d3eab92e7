Partial Public Class ScrollPanel
    Inherits System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' Gets Or sets a value indicating whether when move forward or backward 
    ''' using one move command,the container move by one button width or 
    ''' Move 
    ''' by full page exact width
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private m_MoveByPage As Boolean
    <System.ComponentModel.DefaultValueAttribute(False)> _
    Public Property MoveByPage() As Boolean
        Get
            Return m_MoveByPage
        End Get
        Set(ByVal value As Boolean)
            m_MoveByPage = value
        End Set
    End Property
    ''' <summary>
    ''' Gets the maximum top position the container can be moved at
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property MaxTop() As Integer
        Get
            ' Negative once the panel is taller than its parent. With parent height 300, panel
            ' height 800 and button height 50 this is -600. Reading it with no Parent throws.
            Return Parent.Height - Height - (GetButtonHeight() * 2)
        End Get
    End Property
    ''' <summary>
    ''' Gets the maximum bottom Position the container can be moved at
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property MaxBottom() As Integer
        Get
            ' Uses ButtonSize.Height directly, so a zero height gives no allowance, unlike
            ' MaxTop, which falls back to the first child.
            Return Parent.Height - Height - ButtonSize.Height * 2
        End Get
    End Property
    Private movingDirection As TabAlignment
    ''' <summary>
    ''' Gets the maximum left position the container can be moved at
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private ReadOnly Property MaxLeft() As Integer
        Get
            ' The allowance past the end depends on the last drag direction. With parent width
            ' 400, panel width 1000 and ButtonSize.Width 80: vertical -1160 (the panel width
            ' is not used), dragged left -680, otherwise -640. movingDirection starts as Top,
            ' so before any drag the half-width branch applies.
            If IsVertical Then
                Return Parent.Width - Width - (ButtonSize.Width * 2)
            ElseIf movingDirection = TabAlignment.Left Then
                Return Parent.Width - Width - IIf(ButtonSize.Width > 0, ButtonSize.Width, 0)

            Else
                Return Parent.Width - Width - IIf(ButtonSize.Width > 0, ButtonSize.Width / 2, 0)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Gets page exact height : the height of the container's parent 
    ''' less the scrollpanel height
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPageExactHeight() As Integer
        Dim siblingsHeight As Integer
        Dim co As Control
        If Parent Is Nothing Then
            Throw New Exception("Parent Is not set yet")
        End If
        ' Sums the heights of every sibling, whatever their layout. With parent height 600 and
        ' siblings of 100 and 50, a page is 450.
        For Each co In Parent.Controls
            If co IsNot Me Then
                siblingsHeight += co.Height
            End If
        Next
        Return Me.Parent.Height - siblingsHeight
    End Function
    ''' <summary>
    ''' Gets page exact width : the width of the container's parent 
    ''' less the scrollpanel width
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPageExactWidth() As Integer
        Dim co As Control
        Dim siblingsWidth As Integer
        If Parent Is Nothing Then
            Throw New Exception("Parent Is not set yet")
        End If
        For Each co In Parent.Controls
            If co IsNot Me Then
                siblingsWidth += co.Width
            End If
        Next
        Return Me.Parent.Width - siblingsWidth
    End Function
    ''' <summary>
    ''' Moves to Right 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveRight()

        ' A docked control's position is set by its parent's layout, so it is undocked before
        ' Left is changed.
        If Dock <> DockStyle.None Then
            Dock = DockStyle.None
        End If
        Dim moveDelta As Integer

        If m_MoveByPage Then
            moveDelta = GetPageExactWidth()
        ElseIf ButtonSize.Width = 0 AndAlso Controls.Count > 0 Then
            moveDelta = Controls(0).Width
        Else
            moveDelta = ButtonSize.Width
        End If

        Dim newLeft As Integer = Left - moveDelta

        ' Moving past the end wraps back to the start instead of stopping at MaxLeft. With
        ' Left -600, delta 80 and MaxLeft -640, newLeft -680 becomes 0.
        If newLeft < MaxLeft Then
            newLeft = 0
        End If

        Left = newLeft

    End Sub
    ''' <summary>
    ''' Moves to first 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveFirst()
        If IsVertical Then
            Me.Top = 0
        Else
            Me.Left = 0
        End If
    End Sub
    ''' <summary>
    ''' Moves to left 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveLeft()
        Dim moveDelta As Integer
        ' Unlike MoveRight, this does not undock and has no first-child fallback, so with
        ' ButtonSize.Width 0 the step is 0.
        If m_MoveByPage Then
            moveDelta = GetPageExactWidth()
        Else
            moveDelta = ButtonSize.Width
        End If
        Dim newLeft As Integer = Left + moveDelta

        If newLeft > 0 Then

            newLeft = 0
        End If
        Left = newLeft

    End Sub
    ''' <summary>
    ''' Moves to bottom 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub MoveBottom()
        Dim moveDelta As Integer
        If m_MoveByPage Then
            moveDelta = GetPageExactHeight()
        Else
            moveDelta = GetButtonHeight()
        End If

        Dim newTop As Integer = Top - moveDelta

        ' Moving past the bottom wraps back to the top, as MoveRight does horizontally.
        If newTop < MaxTop Then
            newTop = 0
        End If
        Top = newTop

    End Sub
    ''' <summary>
    ''' Gets the width that will be used when auto sizing 
    ''' the Scrollpanel according to its Buttons
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetButtonWidth() As Integer
        ' A zero width means the first child's width is used; an empty panel gives 0.
        If m_ButtonSize.Width = 0 AndAlso Controls.Count > 0 Then
            Return Controls(0).Width
        End If
        Return m_ButtonSize.Width
    End Function
    ''' <summary>
    ''' Gets the height that will be used when auto sizing 
    ''' the Scrollpanel according to its Buttons
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetButtonHeight() As Integer
        If m_ButtonSize.Height = 0 AndAlso Controls.Count > 0 Then
            Return Controls(0).Height
        End If
        Return m_ButtonSize.Height
    End Function
    ''' <summary>
    ''' Gets or sets the button size.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>
    ''' This value is used when to calculate size of the PBox's
    ''' size and position when the container is resized to fit the
    ''' desired Dimension
    ''' </remarks>
    Private m_ButtonSize As Size
    <System.ComponentModel.DefaultValueAttribute(GetType(Size), "")> _
    Public Property ButtonSize() As Size
        Get
            Return m_ButtonSize
        End Get
        Set(ByVal value As Size)
            m_ButtonSize = value
            ' Children are resized at once unless layout is suspended.
            ResizeAllButtons()
        End Set
    End Property


    ''' <summary>
    ''' Gets or sets a value that determine whether the panel is vertical or horizontal
    ''' Horizontal scrollpanel hold the buttons at one row while vertical panel
    ''' hold the buttons at single column
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private m_IsVertical As Boolean
    <System.ComponentModel.DefaultValueAttribute(False)> _
    Public Property IsVertical() As Boolean
        Get
            Return m_IsVertical
        End Get
        Set(ByVal value As Boolean)
            m_IsVertical = value
            If value Then
                FlowDirection = FlowDirection.TopDown
            Else
                FlowDirection = FlowDirection.LeftToRight
            End If
            ResizeAllButtons()
        End Set
    End Property
    ''' <summary>
    ''' Resizes the MDISwitcherButton's 
    ''' </summary>
    ''' <remarks>
    ''' Use this Method if the size of the panel is known 
    ''' it resizes the buttons to fit neatly in the container 
    ''' </remarks>
    Protected Sub ResizeAllButtons()
        ' Skipped while suspended; ResumeLayout(Boolean) resizes all children afterwards.
        If suspendLyt Then
            Return
        End If
        Try
            Dim co As RadioButton
            ' Each child is cast to RadioButton here; a child that is not one raises an
            ' exception that the empty Catch swallows, ending the pass at that child so later
            ' children keep their old size.
            For Each co In Me.Controls
                ReseizeButton(co)
            Next

        Catch sx As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Resizes a single button according to the size of the panel
    ''' </summary>
    ''' <param name="btn"></param>
    ''' <remarks>
    ''' Use this when a button has been added or removed
    ''' </remarks>
    Private Sub ReseizeButton(ByVal btn As RadioButton)
        If btn Is Nothing Then
            Return
        End If
        Dim newSize As Size
        ' AutoSize is turned off so that the fixed size below sticks.
        If btn.AutoSize Then
            btn.AutoSize = False
        End If

        ' Vertical children take the panel's width and the button height; horizontal children
        ' take the button width and the panel's height.
        If IsVertical Then
            newSize = New Size(Width, GetButtonHeight())
            If btn.Size <> newSize Then
                btn.Size = newSize
            End If
            ' Setting the minimum and maximum to the same size stops layout from growing or
            ' shrinking the child.
            If btn.MinimumSize <> newSize Then
                btn.MinimumSize = newSize
            End If
            If btn.MaximumSize <> newSize Then
                btn.MaximumSize = newSize
            End If
        Else
            newSize = New Size(GetButtonWidth(), Height)
            If btn.Size <> newSize Then
                btn.Size = newSize
            End If
            If btn.MinimumSize <> newSize Then
                btn.MinimumSize = newSize
            End If
            If btn.MaximumSize <> newSize Then

                btn.MaximumSize = newSize
            End If
        End If
        If btn.Dock <> DockStyle.None Then
            btn.Dock = DockStyle.None
        End If
        ' Refresh repaints at once instead of waiting for the next paint message.
        btn.Invalidate()
        btn.Refresh()

    End Sub
    Public Sub RemoveBtn(ByVal index As Integer)
        ' An index outside the collection throws before anything is removed.
        Dim ctl As Control = Controls(index)
        Controls.Remove(ctl)
    End Sub
    Public Sub RemoveBtn(ByVal ctl As Control)
        Controls.Remove(ctl)
    End Sub
    Private m_CtlType As Dramelio.Controls.ScrollPanelControlType
    ''' <summary>
    ''' Gets or sets the the type of the controls that will be add to the container
    ''' Users sometimes add inappropriate control's and interact with them,
    ''' this property determine the type of the control that will be added as a child 
    ''' to the containe. 
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValueAttribute(GetType(Dramelio.Controls.ScrollPanelControlType), "0")> _
    Public Property ControlsType() As Dramelio.Controls.ScrollPanelControlType
        Get
            Return m_CtlType
        End Get
        Set(ByVal value As Dramelio.Controls.ScrollPanelControlType)
            m_CtlType = value
        End Set
    End Property
    ''' <summary>
    ''' Validates the control based on type of the control,it is checked against 
    ''' the value of the ControlsType property,as the property allows only single type of additional controls 
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <remarks></remarks>
    Private Sub ValidateCtl(ByVal ctl As Control)
        ' A ControlsType outside these three cases accepts any control.
        Select Case ControlsType
            Case Dramelio.Controls.ScrollPanelControlType.RadioButtonControl
                ' Each type also accepts the matching g control.
                If Not (TypeOf ctl Is POS.UI.POSRadioButton OrElse TypeOf ctl Is Dramelio.Controls.gRadioButton) Then
                    Throw New Exception("Invalid control type ,Current type is   POSRadioButton ")
                End If
            Case Dramelio.Controls.ScrollPanelControlType.ButtonControl
                If Not (TypeOf ctl Is POS.UI.POSButton OrElse TypeOf ctl Is Dramelio.Controls.gButton) Then

                    Throw New Exception("Invalid control type ,Current type is   POSButton")
                End If
            Case Dramelio.Controls.ScrollPanelControlType.LabelControl
                If Not (TypeOf ctl Is POS.UI.POSLabel OrElse TypeOf ctl Is Dramelio.Controls.gLabel) Then
                    Throw New Exception("Invalid control type ,Current type is   Label")
                End If
        End Select
    End Sub
    Dim suspendLyt As Boolean
    ''' <summary>
    ''' causes the Panel to not update until
    ''' resume layout is called
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Sub SuspendLayout()
        ' The flag is a single Boolean, not a count, so one ResumeLayout call clears it even
        ' after nested SuspendLayout calls.
        MyBase.SuspendLayout()
        suspendLyt = True

    End Sub

    ''' <summary>
    ''' Resumes Updating of the panel without resizing the buttons
    ''' </summary>
    ''' <remarks>
    ''' use this when the size of the buttons are known 
    ''' </remarks>
    Public Overloads Sub ResumeLayout()
        ' The children keep their current sizes; changes made while suspended are not applied.
        MyBase.ResumeLayout()

        suspendLyt = False
    End Sub

    ''' <summary>
    ''' Resumes Panel updating  and resizes buttons according to panel size
    ''' </summary>
    ''' <param name="performLayout"></param>
    ''' <remarks>Use this overload to resize buttons after
    ''' anew button has been added to the panel</remarks>
    Public Overloads Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        suspendLyt = False
        ResizeAllButtons()
    End Sub
    ''' <summary>
    ''' Add a new button 
    ''' </summary>
    ''' <param name="ctl"></param>
    ''' <remarks></remarks>
    Public Sub AddControl(ByVal ctl As Control)

        Controls.Add(ctl)

    End Sub
    Private Sub ctl_VisbilityChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim co As Control = sender
        ' A hidden child drops this handler, so showing it again does not resize it unless it
        ' is removed and added back.
        If Not co.Visible Then
            RemoveHandler co.VisibleChanged, AddressOf ctl_VisbilityChanged
            Return
        End If
        ' The Control is narrowed to RadioButton for this call with no Catch around it, so a
        ' visible child of another type throws from the event.
        ReseizeButton(co)
    End Sub
    Private Sub ctl_added(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ScrollPanel_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        Dim co As Control = e.Control
        Try
            ValidateCtl(co)
        Catch ex As Exception
            Controls.Remove(co)
            Throw
        End Try
        ' Removing first keeps a control that is added again from being subscribed twice.
        ' Children share the panel's mouse handlers, so a drag that starts on a child also
        ' scrolls the panel.
        RemoveHandler e.Control.MouseDown, AddressOf Me.tblCats_MouseClick
        RemoveHandler e.Control.MouseUp, AddressOf Me.tblCats_MouseUP
        RemoveHandler e.Control.MouseMove, AddressOf Me.tblCats_MouseMove
        RemoveHandler co.VisibleChanged, AddressOf ctl_VisbilityChanged
        AddHandler co.VisibleChanged, AddressOf ctl_VisbilityChanged
        AddHandler e.Control.MouseDown, AddressOf Me.tblCats_MouseClick
        AddHandler e.Control.MouseUp, AddressOf Me.tblCats_MouseUP
        AddHandler e.Control.MouseMove, AddressOf Me.tblCats_MouseMove
        e.Control.AllowDrop = True
        ' While suspended the child is only wired up; ResumeLayout(Boolean) sizes it later.
        If suspendLyt Then
            Return
        End If
        ' The flow positions are updated before the children are resized.
        Me.PerformLayout()
        ResizeAllButtons()
    End Sub

    Private Sub MDISwitcherPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ResizeAllButtons()
    End Sub
    Private Sub ctl_removed(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        RemoveBtn(e.Control.Tag)

    End Sub
    Private isPressed As Boolean
    Private OrgValue As Integer
    Private m_BtnPressed As Boolean
    Private Sub tblCats_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        isPressed = True
        If IsVertical Then
            OrgValue = e.Y
        Else
            OrgValue = e.X
        End If
    End Sub
    Private Sub tblCats_MouseUP(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        isPressed = False
    End Sub
    Private Sub tblCats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If isPressed Then
            If IsVertical Then
                Dim topLimit As Integer = Me.MaxTop
                Dim Delta As Integer = OrgValue - e.Y
                ' A drag step that would leave the range from topLimit up to but not including
                ' 0 is dropped, not clamped, so dragging alone never brings Top back to 0.
                If (Me.Top - Delta >= topLimit AndAlso Me.Top - Delta < 0) Then

                    Me.Top -= Delta
                End If
            Else
                Dim leftLimit As Integer = Me.MaxLeft
                Dim Delta As Integer = OrgValue - e.X
                'Skip / reuse mouse's delta to prevent the mouse from
                'creating a wrong  Outcome
                If (Me.Left - Delta >= leftLimit AndAlso Me.Left - Delta < 0) Then


                    Dim newLeft As Integer = Me.Left - Delta

                    ' The direction is kept for MaxLeft, which allows a full button width past
                    ' the end when dragging left and half a width otherwise.
                    If Me.Left > newLeft Then
                        movingDirection = TabAlignment.Left
                        Console.WriteLine("moving left " & movingDirection & " " & sender.name)

                    Else

                        movingDirection = TabAlignment.Right
                        Console.WriteLine("moving right " & movingDirection & " " & sender.name)
                    End If
                    ' Snaps to the start when within a quarter button of it. With
                    ' ButtonSize.Width 80, any newLeft above -20 becomes 0.
                    If newLeft > -(ButtonSize.Width / 4) Then
                        newLeft = 0
                    End If
                    Me.Left = newLeft
                End If
            End If
            Dim co As Control
            ' Children are repainted after each drag step.
            For Each co In Controls
                co.Invalidate()

            Next

        End If
    End Sub

    ''' <summary>
    ''' Initializes a new instance of the <see cref="ScrollPanel"/> class.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' By default only radio buttons are accepted as children.
        m_CtlType = Dramelio.Controls.ScrollPanelControlType.RadioButtonControl
        FlowDirection = FlowDirection.LeftToRight
        AutoScroll = False
        HScroll = False
        VScroll = False
        ' The panel grows to fit its children and can become larger than its parent; scrolling
        ' is done by moving Left or Top, not by scroll bars.
        AutoSize = True
    End Sub
    Private Sub ScrollPanel_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        ' Any Dock set on the panel is cleared at its next invalidation, so Left and Top stay
        ' movable.
        If Dock <> DockStyle.None Then
            Dock = DockStyle.None
        End If
        AutoScroll = False
    End Sub


    Private Sub ScrollPanel_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
    End Sub

End Class
