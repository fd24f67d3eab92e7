' Scrolls a set of child controls by moving this FlowLayoutPanel itself inside its parent: in
' vertical mode its Top goes negative, and in horizontal mode its Left does, to reveal later
' children. The Move methods pick a step (one button size, or a "page" equal to the parent's
' extent minus its other controls), clamp it against limits built from the parent size and button
' size, then either set the position directly or animate it through the smooth-scroll routines.
' Children are resized as a group whenever size, flags or contents change. When docked they fill a
' ColumnCount grid; when undocked the panel is widened to fit the parent. While suspendLyt or
' AddingRange is set, that resizing is deferred. Dragging with the mouse also moves the panel, and
' every location change raises ScrollChanged with a percentage position.
Imports System.Windows.Forms.Design
Public Class ScrollTableLayoutBase
    Inherits FlowLayoutPanel
#Region "Public Properties"
    ''' <summary>
    ''' Raised from the LocationChanged handler, so each animation step and each drag step raises
    ''' it, with CurrentPos as pos.
    ''' </summary>
    Public Event ScrollChanged(ByVal sender As Object, ByVal e As System.EventArgs, ByVal pos As Double)
    ''' <summary>
    ''' When true, MoveTop, MoveBottom, MoveLeft and MoveRight step by GetPageExactHeight or
    ''' GetPageExactWidth instead of one button size.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property MoveByPage() As Boolean
        Get
            Return m_MoveByPage
        End Get
        Set(ByVal value As Boolean)
            m_MoveByPage = value
        End Set
    End Property
    Private m_MoveByPage As Boolean
    ''' <summary>
    ''' Lowest (most negative) Top allowed in vertical mode, leaving room for two button heights.
    ''' Example: parent height 300, panel height 800, clamped button height 40 gives 300 - 800 - 80
    ''' = -580.
    ''' </summary>
    Private ReadOnly Property MaxTop() As Integer
        Get
            Return Me.Parent.Height - Me.Height - (GetButtonHeight() * 2)
        End Get
    End Property
    ''' <summary>
    ''' Offset as a percentage of the panel's own extent on the active axis. Example: Top -200 with
    ''' Height 800 gives 25. A zero offset or a non-positive extent returns 0 before any division.
    ''' </summary>
    Friend ReadOnly Property CurrentPos() As Double
        Get
            Dim p As Double
            If IsVertical Then
                If Me.Top = 0 OrElse Me.Height <= 0 Then Return 0
                p = (Me.Top / Me.Height) * 100
            Else
                If Me.Left = 0 OrElse Me.Width <= 0 Then Return 0
                p = (Me.Left / Me.Width) * 100
            End If
            ' Scrolled offsets are negative, so the sign is dropped to report a positive
            ' percentage.
            If p < 0 Then p *= -1
            Return p
        End Get
    End Property
    ''' <summary>
    ''' Same formula as MaxTop but with the raw ButtonSize.Height, which is not clamped to 40 or a
    ''' quarter of the parent, so the two can differ.
    ''' </summary>
    Private ReadOnly Property MaxBottom() As Integer
        Get
            Return (Me.Parent.Height - Me.Height) - (ButtonSize.Height * 2)
        End Get
    End Property

    ''' <summary>
    ''' Leftmost Left allowed. In horizontal mode the last drag direction decides the margin.
    ''' Example: parent 500, panel 1200, ButtonSize.Width 60 gives -760 after a leftward drag,
    ''' otherwise -700 - 30 = -730.
    ''' </summary>
    Private ReadOnly Property MaxLeft() As Integer
        Get
            If IsVertical Then
                Return (Me.Parent.Width - Me.Width) - (ButtonSize.Width * 2)
            Else
                If movingDirection = Windows.Forms.TabAlignment.Left Then
                    Return (Me.Parent.Width - Me.Width) - IIf(ButtonSize.Width > 0, ButtonSize.Width, 0)
                Else
                    Return (Me.Parent.Width - Me.Width) - IIf(ButtonSize.Width > 0, ButtonSize.Width / 2, 0)
                End If
            End If
        End Get
    End Property
#End Region
#Region "Customer"
    ''' <summary>
    ''' Visible height left for this panel: parent height minus the heights of every sibling.
    ''' Example: parent 400 with two 40-high siblings gives 320. Throws when there is no parent.
    ''' </summary>
    Private Function GetPageExactHeight() As Integer
        Dim paT As Integer
        If Me.Parent Is Nothing Then Throw New Exception("Parent Is not set yet")
        ' Sums all siblings regardless of where they sit or whether they are visible.
        For Each ctl As Control In Parent.Controls
            If ctl IsNot Me Then
                paT += ctl.Height
            End If
        Next
        Return Me.Parent.Height - paT
    End Function
    ''' <summary>
    ''' Width counterpart of GetPageExactHeight, summing sibling widths.
    ''' </summary>
    Private Function GetPageExactWidth() As Integer
        Dim paT As Integer
        If Me.Parent Is Nothing Then Throw New Exception("Parent Is not set yet")
        For Each ctl As Control In Parent.Controls
            If ctl IsNot Me Then
                paT += ctl.Width
            End If
        Next
        Return Me.Parent.Width - paT
    End Function
    ''' <summary>
    ''' Moves back toward the start, so Top increases, using a page height or the clamped button
    ''' height. Example: Top -100 with step 40 gives -60; Top -20 would give 20, which is clamped to
    ''' 0.
    ''' </summary>
    Public Sub MoveTop()
        Dim Height As Integer
        If m_MoveByPage Then
            Height = GetPageExactHeight()
        Else
            Height = GetButtonHeight()
        End If
        Dim newTop As Integer = Me.Top + Height
        If newTop > 0 Then newTop = 0
        If m_EnableSmoothScroll Then
            ScrollTop(newTop)
        Else
            Me.Top = newTop
        End If
    End Sub
    ''' <summary>
    ''' Reveals content further right by moving the panel left. It is undocked first because a
    ''' docked panel's Left is fixed by its parent.
    ''' </summary>
    Public Sub MoveRight()
        If Dock <> DockStyle.None Then Dock = DockStyle.None
        Dim btnWid As Integer
        If m_MoveByPage Then
            btnWid = GetPageExactWidth()
        Else
            ' With no ButtonSize width, the first child's width is the step. Unlike
            ' GetButtonWidth, this value is not clamped.
            If ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then
                btnWid = Me.Controls(0).Width
            Else : btnWid = ButtonSize.Width
            End If
        End If
        Dim newLeft As Integer = Me.Left - btnWid
        ' Example: Left -700, step 100, MaxLeft -730 gives -800, which becomes -730.
        If newLeft < MaxLeft Then newLeft = MaxLeft
        If m_EnableSmoothScroll Then
            ScrollLeft(newLeft)
        Else
            Me.Left = newLeft
        End If
    End Sub
    ''' <summary>
    ''' Jumps straight to the origin with no animation and no check of MoveByPage.
    ''' </summary>
    Public Sub MoveFirst()
        If IsVertical Then Me.Top = 0 Else Me.Left = 0
    End Sub

    ''' <summary>
    ''' Mirror of MoveRight: Left increases by the same step and is clamped at 0.
    ''' </summary>
    Public Sub MoveLeft()
        If Dock <> DockStyle.None Then Dock = DockStyle.None
        Dim btnWid As Integer
        If m_MoveByPage Then
            btnWid = GetPageExactWidth()
        Else
            If ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then
                btnWid = Me.Controls(0).Width
            Else : btnWid = ButtonSize.Width
            End If
        End If
        Dim newLeft As Integer = Me.Left + btnWid
        If newLeft > 0 Then newLeft = 0
        If m_EnableSmoothScroll Then
            ScrollLeft(newLeft)
        Else
            Me.Left = newLeft
        End If
    End Sub
#End Region
#Region "SmoothScroll"
    ''' <summary>
    ''' Animates Left toward newLeft. Each step covers 20% of the remaining distance, or 30% if a
    ''' call began while another was running. interuptme is checked before every step and ends the
    ''' method at once, and Finally clears both flags.
    ''' </summary>
    Private Sub ScrollLeft(ByVal newLeft As Integer)
        If isbusy Then interuptme = True
        Try
            isbusy = True
            Dim orgLeft As Integer = Me.Left
            Dim shl As Integer
            Dim diff As Decimal
            Dim speed As Decimal = 20
            If interuptme Then speed = 30
            Dim Left2Right As Boolean
            If Me.Left > newLeft Then
                Left2Right = True
                shl = (Me.Left - newLeft) * 10 / 100
                diff = Me.Left - newLeft
            Else
                shl = (newLeft - Me.Left) * 10 / 100
                diff = newLeft - Me.Left
            End If
            ' Example: Left 0 to newLeft -500 at 20%: steps of 100, 80, 64 and so on shrink the
            ' gap. Once 20% of the gap rounds to 0, the whole remaining gap is taken, so the loop
            ' lands exactly.
            shl = ((diff * speed) / 100)
            Do
                If interuptme Then Exit Sub
                If Left2Right Then
                    Me.Left -= shl
                    diff = Me.Left - newLeft
                Else
                    Me.Left += shl
                    diff = newLeft - Me.Left
                End If
                ' Ends as soon as the target is reached exactly, before a zero-size step is
                ' computed.
                If diff = 0 Then Exit Do
                shl = ((diff * speed) / 100)
                If shl = 0 Then shl = diff
            Loop Until CBool(IIf(Left2Right, (Me.Left <= newLeft), (Me.Left >= newLeft)))
            Me.Refresh()
        Catch ex As Exception
            Throw ex
        Finally
            isbusy = False
            interuptme = False
        End Try
    End Sub
    ''' <summary>
    ''' Animates Top toward a higher target for MoveTop and repaints every step. The step starts at
    ''' 10% of (Top + target) and shrinks by 1% of the target each pass. Example: Top -200 toward
    ''' -160: the step is -36 and Top becomes -164, then the step is -34 and Top becomes -130, which
    ''' ends the loop.
    ''' </summary>
    Private Sub ScrollTop(ByVal newBottom As Integer)
        Dim orgTop As Integer = Me.Top
        Dim shl As Integer
        Dim Bottom2Top As Boolean
        If Me.Top > newBottom Then
            shl = ((Me.Top + newBottom) * 10 / 100)
            Bottom2Top = False
        Else
            shl = ((newBottom + Me.Top) * 10 / 100)
            Bottom2Top = True
        End If
        Do
            ' A zero step would never move the panel; -1 moves it up by one pixel.
            If shl = 0 Then shl = -1
            If Bottom2Top Then
                Me.Top = Me.Top - shl
            Else
                Me.Top = Me.Top + shl
            End If
            shl = shl - (newBottom * 1 / 100)
            Me.Refresh()
        Loop Until CBool(IIf(Bottom2Top, (Me.Top >= newBottom), (Me.Top <= newBottom)))
        ' The loop can overshoot the target, as in the example above, so the final position is
        ' snapped exactly.
        Me.Top = newBottom
    End Sub
    ''' <summary>
    ''' Animates Top downward for MoveBottom. Example: Top 0 to -200: the step starts at 20 and
    ''' grows by 2 each pass, giving -20, -42, -66, -92, -120, -150, -182 and -216, then snaps to
    ''' -200. It repaints only once, after the loop.
    ''' </summary>
    Private Sub ScrollBottom(ByVal newBottom As Integer)
        Dim orgTop As Integer = Me.Top
        Dim shl As Integer
        Dim Top2Bottom As Boolean
        If Me.Top > newBottom Then
            Top2Bottom = True
            shl = ((Me.Top - newBottom) * 10 / 100)
        Else
            shl = ((newBottom - Me.Top) * 10 / 100)
        End If
        Do
            If shl = 0 Then shl = 1
            If Top2Bottom Then
                Me.Top = Me.Top - shl
            Else
                Me.Top = Me.Top + shl
            End If
            shl = shl - (newBottom * 1 / 100)
        Loop Until CBool(IIf(Top2Bottom, (Me.Top <= newBottom), (Me.Top >= newBottom)))
        Me.Refresh()
        Me.Top = newBottom
    End Sub
    ''' <summary>
    ''' Shared by ScrollLeft calls to detect one that starts while another is still looping.
    ''' </summary>
    Private isbusy As Boolean
    Private interuptme As Boolean
#End Region
    ''' <summary>
    ''' Moves content up by a page height or the clamped button height, so Top decreases.
    ''' </summary>
    Public Sub MoveBottom()
        Dim Height As Integer
        If m_MoveByPage Then
            Height = GetPageExactHeight()
        Else
            Height = GetButtonHeight()
        End If
        Dim newTop As Integer = Me.Top - Height
        ' A step past MaxTop stops the panel at the limit.
        If newTop < MaxTop Then newTop = MaxTop
        If m_EnableSmoothScroll Then
            ScrollBottom(newTop)
        Else
            Me.Top = newTop
        End If
    End Sub
#Region "Ctor"

#End Region
#Region "Properties"

    ''' <summary>
    ''' Upper bound for button size: a quarter of the parent on each axis. Example: parent 600x200
    ''' gives 150x50. It stays 40 when the panel has zero extent on that axis or has no parent.
    ''' </summary>
    Private ReadOnly Property MaxButtonSize() As System.Drawing.Size
        Get
            Dim w As Integer = 40
            If Me.Width <> 0 AndAlso Not Me.Parent Is Nothing Then
                w = (Me.Parent.Width / 4)
            End If
            Dim h As Integer = 40
            If Me.Height <> 0 AndAlso Not Me.Parent Is Nothing Then
                h = (Me.Parent.Height / 4)
            End If
            Return New Size(w, h)
        End Get
    End Property
    ''' <summary>
    ''' Fixed 40x40 floor. Max is tested before min, so with parent height 120 (max 30) a height of
    ''' 50 returns 30 but a height of 20 returns 40.
    ''' </summary>
    Private ReadOnly Property MinButtonSize() As System.Drawing.Size
        Get
            Dim w As Integer = 40
            Dim h As Integer = 40
            Return New Size(w, h)
        End Get
    End Property
    ''' <summary>
    ''' Takes ButtonSize.Width, or the first child's width when that is 0, then clamps it between
    ''' MinButtonSize and MaxButtonSize.
    ''' </summary>
    Private Function GetButtonWidth() As Integer
        Dim w As Integer
        If Me.m_ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then
            w = Me.Controls(0).Width
        Else
            w = Me.m_ButtonSize.Width
        End If
        If w > MaxButtonSize.Width Then
            Return MaxButtonSize.Width
        ElseIf w < MinButtonSize.Width Then
            Return MinButtonSize.Width
        Else
            Return w
        End If
    End Function
    ''' <summary>
    ''' Height counterpart of GetButtonWidth. It sets both the vertical scroll step and the margin
    ''' inside MaxTop.
    ''' </summary>
    Private Function GetButtonHeight() As Integer
        Dim w As Integer
        If Me.m_ButtonSize.Height = 0 AndAlso Me.Controls.Count > 0 Then
            w = Me.Controls(0).Height
        Else
            w = Me.m_ButtonSize.Height
        End If
        If w > MaxButtonSize.Height Then
            Return MaxButtonSize.Height
        ElseIf w < MinButtonSize.Height Then
            Return MinButtonSize.Height
        Else
            Return w
        End If
    End Function
    ''' <summary>
    ''' Setting it re-lays out all children immediately.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(System.Drawing.Size), "")> _
    Public Property ButtonSize() As System.Drawing.Size
        Get
            Return Me.m_ButtonSize
        End Get
        Set(ByVal value As System.Drawing.Size)
            Me.m_ButtonSize = value
            ResizeAllButtons()
        End Set
    End Property

    Private m_ButtonSize As Size
    <System.ComponentModel.DefaultValue(False)> _
    Public Property EnableSmoothScroll() As Boolean
        Get
            Return m_EnableSmoothScroll
        End Get
        Set(ByVal value As Boolean)
            m_EnableSmoothScroll = value
        End Set
    End Property

    Private m_EnableSmoothScroll As Boolean
    ''' <summary>
    ''' A change resets the position to the origin, since the old offset belongs to the other axis.
    ''' Vertical mode flows LeftToRight so rows wrap downward; horizontal mode flows TopDown so
    ''' columns wrap right. Setting the same value does nothing.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsVertical() As Boolean
        Get
            Return Me.m_IsVertical
        End Get
        Set(ByVal value As Boolean)
            If m_IsVertical = value Then Exit Property
            Me.m_IsVertical = value
            Me.Top = 0
            Me.Left = 0
            If value Then
                FlowDirection = Windows.Forms.FlowDirection.LeftToRight
            Else
                FlowDirection = Windows.Forms.FlowDirection.TopDown
            End If
            ResizeAllButtons()
        End Set
    End Property
    Friend m_IsVertical As Boolean

    ''' <summary>
    ''' Chooses the docked grid layout (Dock Fill, ColumnCount cells) or the undocked fitted width,
    ''' and turns off mouse dragging when true.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property IsDocked() As Boolean
        Get
            Return Me.m_IsDocked
        End Get
        Set(ByVal value As Boolean)
            Me.m_IsDocked = value
            ResizeAllButtons()
        End Set
    End Property
    Private m_IsDocked As Boolean
    ''' <summary>
    ''' False only when the panel sits at the origin on the active axis.
    ''' </summary>
    Friend ReadOnly Property ShowPreviousButton() As Boolean
        Get
            If IsVertical Then
                If Me.Top = 0 Then Return False
            Else
                If Me.Left = 0 Then Return False
            End If
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Vertical mode needs Top to equal MaxTop exactly; horizontal mode treats anything at or
    ''' beyond MaxLeft as the end.
    ''' </summary>
    Friend ReadOnly Property ShowNextButton() As Boolean
        Get
            If IsVertical Then
                If Me.Top = MaxTop Then Return False
            Else
                If Me.Left <= MaxLeft Then Return False
            End If
            Return True
        End Get
    End Property
#End Region
#Region "ValidateScrollButtons"
    ''' <summary>
    ''' Raised after children are staged through a separate collection or added as a range, so a
    ''' host can re-read ShowPreviousButton and ShowNextButton.
    ''' </summary>
    Public Event ValidateScrollButtons(ByVal sender As Object, ByVal e As EventArgs)
#End Region
#Region "Validate control"
    Private Sub ValidateCtl(ByVal ctl As Control)
    End Sub
#End Region
#Region "Resize Map"
    ''' <summary>
    ''' Also sets suspendLyt so ResizeAllButtons does nothing until one of the ResumeLayout
    ''' overloads here runs.
    ''' </summary>
    Public Overloads Sub SuspendLayout()
        MyBase.SuspendLayout()
        Me.suspendLyt = True
    End Sub
    ''' <summary>
    ''' Suspends only if the caller has not already done so, so an outer SuspendLayout is not ended
    ''' early.
    ''' </summary>
    Public Sub ClearControls()
        Dim org As Boolean
        If suspendLyt Then org = True
        Try
            If Not (org) Then SuspendLayout()
            Controls.Clear()
        Catch ex As Exception

        Finally
            If Not (org) Then ResumeLayout()
        End Try
    End Sub
    ''' <summary>
    ''' Clears the flag before resuming, so the ResizeAllButtons call that follows is not skipped.
    ''' </summary>
    Public Overloads Sub ResumeLayout()
        Me.suspendLyt = False
        MyBase.ResumeLayout()
        ResizeAllButtons()
    End Sub
    ''' <summary>
    ''' Parent height minus this panel's own padding and margin; the width is left as the parent's
    ''' full width.
    ''' </summary>
    Private ReadOnly Property ExactParentSize() As Size
        Get
            Dim parentHeight As Integer = Parent.Height
            Dim parentWidth As Integer = Parent.Width
            parentHeight -= Padding.Top + Padding.Bottom
            parentHeight -= Margin.Top + Margin.Bottom
            Return New Size(parentWidth, parentHeight)
        End Get
    End Property
    ''' <summary>
    ''' Horizontal mode only; vertical mode returns after undocking. Estimates how many rows fit,
    ''' minus one, and spreads the preferred width across them. Example: parent 800x300 and
    ''' preferred size 2000x60 give 5 - 1 = 4 rows and width 500. That is raised to the parent
    ''' width, so the size is 800x300.
    ''' </summary>
    Private Sub ResiezeAllButtonsUndocked()
        If Me.Dock <> DockStyle.None Then Dock = DockStyle.None
        If IsVertical Then
            Exit Sub
        End If
        Dim pSz As Size = ExactParentSize
        Dim PreferredSize As Size = GetPreferredSize(New Size(0, pSz.Height))
        If PreferredSize.Height > 0 Then
            Dim rowsCount As Decimal

            rowsCount = Decimal.Floor(pSz.Height / PreferredSize.Height)
            rowsCount = Decimal.Subtract(rowsCount, 1)
            Dim newWid As Decimal = PreferredSize.Width
            ' With one row or fewer fitting, the full preferred width is kept.
            If rowsCount > 0 Then
                newWid = Decimal.Ceiling(PreferredSize.Width / rowsCount)
            End If
            If newWid < pSz.Width Then
                newWid = pSz.Width
            End If
            MyBase.Size = New Size(Convert.ToInt32(newWid), pSz.Height)
        End If
    End Sub
    ''' <summary>
    ''' Number of grid columns used by the docked layout; setting it re-lays out the children.
    ''' </summary>
    <System.ComponentModel.DefaultValue(5)> _
    Public Property ColumnCount() As Integer
        Get
            Return Me.m_ColumnCount
        End Get
        Set(ByVal value As Integer)
            Me.m_ColumnCount = value
            ResizeAllButtons()
        End Set
    End Property

    Private m_ColumnCount As Integer = 5
    Private Sub ResizeAllButtonsDocked()
        ResizeAllButtonsDocked(Me.Controls)
    End Sub
    ''' <summary>
    ''' Grid cell size. Width is whatever is left after the panel's padding and margin and each
    ''' column's button padding and margin, divided by ColumnCount. Height is divided among
    ''' ceil(count / columns) rows after vertical button margins. Example: width 520, ButtonMargin
    ''' 3, 5 columns, 12 controls, height 300 gives 98x94.
    ''' </summary>
    Private Function GetButtonExSize(ByVal CtlCol As Control.ControlCollection) As Size
        Try
            Dim ct As Integer = CtlCol.Count
            ' A staging collection holds only the new controls, so the existing children are
            ' counted as well.
            If CtlCol IsNot Me.Controls Then ct += Me.Controls.Count
            Dim avlWid As Integer = (Me.Width - Me.Padding.Left - Me.Padding.Right)
            avlWid -= (Me.Margin.Left + Me.Margin.Right)
            avlWid -= (ButtonPadding.Left + ButtonPadding.Right) * Me.ColumnCount
            avlWid -= (ButtonMargin.Left + ButtonMargin.Right) * Me.ColumnCount

            ' No controls returns an empty Size. An exception in the arithmetic, such as from a
            ' zero ColumnCount, is caught and also yields an empty Size.
            If ct = 0 Then Exit Try
            Dim rCount As Integer = Decimal.Ceiling((ct / Me.ColumnCount))
            Dim indWid As Integer = (avlWid / Me.ColumnCount)

            Dim avlHei As Integer = (Me.Height) - (ButtonMargin.Top + ButtonMargin.Bottom) * rCount
            Dim indHei As Integer = (avlHei / rCount)
            Dim sz As New Size(indWid, indHei)
            Return sz
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Docks the panel to fill its parent, then gives every control in the collection, and the
    ''' existing children too if it is a staging collection, the same size, padding and margin.
    ''' Vertical mode stops after docking.
    ''' </summary>
    Private Sub ResizeAllButtonsDocked(ByVal CtlCol As Control.ControlCollection)
        If Me.Dock <> DockStyle.Fill Then Me.Dock = DockStyle.Fill
        If IsVertical Then
            Exit Sub
        End If
        Try
            Dim sz As Size = GetButtonExSize(CtlCol)
            For Each btn As Control In CtlCol
                btn.Padding = ButtonPadding
                btn.Size = sz
                btn.Dock = DockStyle.None
                btn.Margin = ButtonMargin
            Next
            If CtlCol IsNot Me.Controls Then
                For Each btn As Control In Me.Controls
                    btn.Padding = ButtonPadding
                    btn.Size = sz
                    btn.Dock = DockStyle.None
                    btn.Margin = ButtonMargin
                Next
            End If
        Catch ex As Exception
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Setting it does not re-lay out the children; the value is used on the next ResizeAllButtons.
    ''' </summary>
    <System.ComponentModel.DefaultValue("")> _
    Public Property ButtonPadding() As System.Windows.Forms.Padding
        Get
            Return Me.m_ButtonPadding
        End Get
        Set(ByVal value As System.Windows.Forms.Padding)
            Me.m_ButtonPadding = value
        End Set
    End Property

    Private m_ButtonPadding As Windows.Forms.Padding
    <System.ComponentModel.DefaultValue("")> _
    Public Property ButtonMargin() As System.Windows.Forms.Padding
        Get
            Return Me.m_ButtonMargin
        End Get
        Set(ByVal value As System.Windows.Forms.Padding)
            Me.m_ButtonMargin = value
        End Set
    End Property
    Private m_ButtonMargin As Windows.Forms.Padding
    Private Sub ResizeAllButtons()
        ResizeAllButtons(Me.Controls)
    End Sub
    ''' <summary>
    ''' Skipped without a parent, because the size math reads Parent, and while suspendLyt is set.
    ''' Finally clears suspendLyt even when it was set earlier.
    ''' </summary>
    Private Sub ResizeAllButtons(ByVal ctls As Control.ControlCollection)
        If Me.Parent Is Nothing Then Exit Sub
        If suspendLyt Then Exit Sub
        Try
            MyBase.SuspendLayout()
            If IsDocked Then
                ResizeAllButtonsDocked(ctls)
            Else
                ResiezeAllButtonsUndocked()
            End If
            If ctls IsNot Me.Controls Then RaiseEvent ValidateScrollButtons(Me, Nothing)
        Catch ex As Exception
            Throw
        Finally
            MyBase.ResumeLayout()
            suspendLyt = False
        End Try
        ' Cached so the drag handler compares against the limit from the last layout instead of
        ' recomputing it on every mouse move.
        chachedMaxLef = MaxLeft
    End Sub
    Private Sub EnsureVisiblity()

    End Sub
    Dim suspendLyt As Boolean
    Public Overloads Sub ResumeLayout(ByVal performLayout As Boolean)
        Me.suspendLyt = False
        MyBase.ResumeLayout(performLayout)
        ResizeAllButtons()
    End Sub

#End Region
    ''' <summary>
    ''' Read by Btn_Paint while isSearching is set; it holds child indexes in Controls and must not
    ''' be Nothing during a search.
    ''' </summary>
    Friend SelectedIndexs As List(Of Integer)
    Friend isSearching As Boolean
#Region "Add Control"
    Public Sub AddControl(ByVal ctl As Control)
        Me.Controls.Add(ctl)
    End Sub
    ''' <summary>
    ''' During a search, each child not listed in SelectedIndexs gets a dark-to-light gradient
    ''' overlay, and listed children get a faint light sheen. Outside a search nothing is painted.
    ''' </summary>
    Private Sub Btn_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If isSearching Then
            If Not SelectedIndexs.Contains(Controls.IndexOf(DirectCast(sender, Control))) Then
                Dim LBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
                    e.ClipRectangle, _
                    System.Drawing.Color.FromArgb(80, 0, 0, 0), _
                    System.Drawing.Color.Gainsboro, _
                    System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(LBrush, e.ClipRectangle)
                LBrush.Dispose()
            Else
                Dim LBrush As New System.Drawing.Drawing2D.LinearGradientBrush( _
                    e.ClipRectangle, _
                    System.Drawing.Color.FromArgb(50, 255, 255, 255), _
                    Color.FromArgb(20, Color.DarkGray), _
                    System.Drawing.Drawing2D.LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(LBrush, e.ClipRectangle)
                LBrush.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sizes the controls before they join this panel. They are first placed in a temporary
    ''' control, then moved here by AddRange, since a control has only one parent. AddingRange stops
    ''' ControlAdded from re-laying out once per control.
    ''' </summary>
    Public Sub AddControl(ByVal ctls() As Control)
        Try
            AddingRange = True
            Dim sCtl As New Control
            sCtl.Controls.AddRange(ctls)
            ' Passing a collection other than Controls makes ResizeAllButtons raise
            ' ValidateScrollButtons and count the existing children too.
            ResizeAllButtons(sCtl.Controls)
            Controls.AddRange(ctls)
            If Not IsDocked Then
                ResizeAllButtons()
                RaiseEvent ValidateScrollButtons(Me, Nothing)
            End If
        Catch ex As Exception
            Throw
        Finally
            AddingRange = False
        End Try
    End Sub
    Private AddingRange As Boolean
    ''' <summary>
    ''' Handlers are removed before being added, so a control that is added again is not subscribed
    ''' twice. The child is undocked so the flow layout can place it.
    ''' </summary>
    Private Sub ScrollPanel_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        Dim ctl As Control = e.Control
        ValidateCtl(ctl)
        RemoveHandler e.Control.MouseDown, AddressOf Me.tblCats_MouseClick
        RemoveHandler e.Control.MouseUp, AddressOf Me.tblCats_MouseUP
        RemoveHandler e.Control.MouseMove, AddressOf Me.tblCats_MouseMove
        RemoveHandler e.Control.Paint, AddressOf Me.Btn_Paint

        AddHandler e.Control.Paint, AddressOf Me.Btn_Paint

        AddHandler e.Control.MouseDown, AddressOf Me.tblCats_MouseClick
        AddHandler e.Control.MouseUp, AddressOf Me.tblCats_MouseUP
        AddHandler e.Control.MouseMove, AddressOf Me.tblCats_MouseMove
        e.Control.AllowDrop = True
        e.Control.Dock = DockStyle.None
        If suspendLyt Or AddingRange Then
        Else
            ResizeAllButtons()
        End If

    End Sub
#End Region
#Region "MouseMove"
    Private isPressed As Boolean
    Private OrgValue As Integer
    Private chachedMaxLef As Integer
    ''' <summary>
    ''' Last horizontal drag direction; MaxLeft reads it to choose between a full or half
    ''' button-width margin.
    ''' </summary>
    Dim movingDirection As TabAlignment
    Private m_BtnPressed As Boolean
    ''' <summary>
    ''' Records the pointer coordinate on the active axis, relative to whichever control raised the
    ''' event, as the drag origin.
    ''' </summary>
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
    ''' <summary>
    ''' Drags the panel by the pointer's movement since mouse-down. A move is applied only if the
    ''' new position stays between the limit and 0, with 0 itself excluded. Docked panels never
    ''' drag.
    ''' </summary>
    Private Sub tblCats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If IsDocked Then Exit Sub

        If isPressed Then
            If IsVertical Then
                Dim maxVal As Integer = MaxTop
                Dim distance As Integer = OrgValue - e.Y
                If Me.Top - distance >= maxVal AndAlso Me.Top - distance < 0 Then Me.Top -= distance
            Else
                Dim maxVal As Integer = chachedMaxLef
                Dim distance As Integer = OrgValue - e.X
                If Me.Left - distance >= maxVal AndAlso Me.Left - distance < 0 Then
                    Dim NewLef As Integer = Me.Left - distance
                    If Me.Left > NewLef Then movingDirection = Windows.Forms.TabAlignment.Left Else movingDirection = Windows.Forms.TabAlignment.Right
                    ' Snaps to the origin when within 5% of the width. Example: width 1000 and
                    ' NewLef -40 is past -50, so the panel goes to 0.
                    If NewLef > -(Me.Width * 5 / 100) Then NewLef = 0
                    Me.Left = NewLef
                End If
            End If
            Me.Refresh()
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Native scrollbars are turned off because scrolling is done by moving the panel. Double
    ''' buffering is turned on to reduce flicker while it moves.
    ''' </summary>
    Public Sub New()
        AutoScroll = False
        HScroll = False
        VScroll = False
        MyBase.WrapContents = True
        MyBase.AutoSize = False
        MyBase.DoubleBuffered = True
    End Sub
    Private Sub ScrollPanel_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        RaiseEvent ScrollChanged(Me, e, Me.CurrentPos)
    End Sub

    ''' <summary>
    ''' Re-lays out the remaining children. An emptied panel goes back to the origin at 10x10.
    ''' </summary>
    Private Sub ScrollTableLayoutBase_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        ResizeAllButtons()
        If Controls.Count = 0 Then
            Top = 0 : Left = 0 : Width = 10 : Height = 10
        End If
    End Sub

    Private Sub ScrollTableLayoutBase_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ResizeAllButtons()
    End Sub

    Private Sub ScrollTableLayoutBase_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

    End Sub
End Class
