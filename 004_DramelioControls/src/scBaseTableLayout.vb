' Scrolls a TableLayoutPanel inside its parent container by moving its own Top or Left, keeping it
' between zero and a computed negative limit. The Move methods pick a step (one page, the button
' size, or the first child's size) and either set the position directly or animate it through
' ScrollLeft, ScrollTop or ScrollBottom. Mouse drags on the children also move the panel. Row and
' column styles are rebuilt by validateVIsibleColumns whenever counts, heights or layout change;
' the shared isbusy flag stops that rebuild from re-entering itself. Every location change raises
' ScrollChanged with the offset as a percentage.
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Public Class scBaseTableLayout
    Inherits TableLayoutPanel

#Region "Custom Events"

    Private m_MoveByPage As Boolean
    ''' <summary>
    ''' pos is the absolute offset as a percentage of the panel's own height or width, taken from
    ''' CurrentPos.
    ''' </summary>
    Public Event ScrollChanged(ByVal sender As Object, ByVal e As EventArgs, ByVal pos As Double)

    <DefaultValue(False)>
    Public Property MoveByPage() As Boolean
        Get
            Return m_MoveByPage
        End Get
        Set(ByVal value As Boolean)
            m_MoveByPage = value
        End Set
    End Property

#End Region

#Region "Scroll ToolBar Owner Properties"

    ''' <summary>
    ''' Flags shared with the owning toolbar. isbusy is set both by ScrollLeft and by the layout
    ''' rebuild, so either one blocks the other.
    ''' </summary>
    Friend isbusy As Boolean
    ''' <summary>
    ''' Set by ScrollLeft when it starts while isbusy is already set; the animation loop checks it
    ''' at every step and returns as soon as it is set.
    ''' </summary>
    Friend interuptme As Boolean
    Friend isMoving As Boolean
    Friend isScrolling As Boolean

#End Region

#Region "Scroll Buttons properties"

    Private m_ButtonSize As Size

    Private m_EnableSmoothScroll As Boolean

    <DefaultValue(False)>
    Public Property EnableSmoothScroll() As Boolean
        Get
            Return m_EnableSmoothScroll
        End Get
        Set(ByVal value As Boolean)
            m_EnableSmoothScroll = value
        End Set
    End Property

    Friend m_IsVertical As Boolean
    Private m_IsDocked As Boolean

    ''' <summary>
    ''' The most negative Top allowed, leaving room for two buttons. Example: parent height 400,
    ''' panel height 1000, button height 40 gives 400 - 1000 - 80 = -680.
    ''' </summary>
    Private ReadOnly Property MaxTop() As Integer
        Get
            Return Parent.Height - Height - (GetButtonHeight() * 2)

        End Get
    End Property

    ''' <summary>
    ''' Offset relative to the panel's own size, always returned as a positive value. Example: Top
    ''' -150 and Height 600 give -25, returned as 25. Zero position or a non-positive size gives 0.
    ''' </summary>
    Friend ReadOnly Property CurrentPos() As Double
        Get

            Dim pos As Double
            If IsVertical Then
                If Me.Top = 0 OrElse Me.Height <= 0 Then Return 0
                pos = ((CDbl(Me.Top) / CDbl(Me.Height)) * 100)

            Else
                If Me.Left = 0 OrElse Me.Width <= 0 Then Return 0
                pos = ((CDbl(Me.Left) / CDbl(Me.Width)) * 100)

            End If
            If pos < 0 Then pos *= -1

            Return pos
        End Get
    End Property


    Private ReadOnly Property MaxBottom() As Integer
        Get
            Return Parent.Height - Height - (ButtonSize.Height * 2)

        End Get
    End Property

    ''' <summary>
    ''' The most negative Left allowed. Example with parent width 400, panel width 1000 and
    ''' ButtonSize.Width 40: vertical gives -680; horizontal while dragging left gives -640;
    ''' otherwise half a button is reserved, giving -620. movingDirection is set by the mouse drag
    ''' handler.
    ''' </summary>
    Private ReadOnly Property MaxLeft() As Integer
        Get
            If IsVertical Then
                Return Parent.Width - Width - (ButtonSize.Width * 2)

            Else
                If movingDirection = TabAlignment.Left Then
                    Return CInt(Parent.Width - Width - IIf(ButtonSize.Width > 0, ButtonSize.Width, 0))

                Else
                    Return CInt(Parent.Width - Width - IIf(ButtonSize.Width > 0, ButtonSize.Width / 2, 0))

                End If

            End If

        End Get
    End Property


    ''' <summary>
    ''' A page is the parent's height minus the heights of all its other children. Example: parent
    ''' 500 with two 40-pixel siblings gives 420. A parent is required.
    ''' </summary>
    Private Function GetPageExactHeight() As Integer

        Dim sz As Integer
        If Parent Is Nothing Then Throw New Exception("Parent Is not set yet")
        For Each ctl As Control In Parent.Controls
            If ctl IsNot Me Then sz += ctl.Height
        Next

        Return Parent.Height - sz

    End Function


    ''' <summary>
    ''' Same calculation as the page height, using widths.
    ''' </summary>
    Private Function GetPageExactWidth() As Integer

        Dim sz As Integer
        If Parent Is Nothing Then Throw New Exception("Parent Is not set yet")
        For Each ctl As Control In Parent.Controls
            If ctl IsNot Me Then sz += ctl.Width
        Next


        Return Parent.Width - sz

    End Function

    ''' <summary>
    ''' Moves the content down by one page or one button height, clamped so Top never rises above 0.
    ''' Example: Top -300 with a 420 page gives 120, clamped to 0.
    ''' </summary>
    Public Sub MoveTop()

        Try

            isMoving = True
            Dim distance As Integer
            If m_MoveByPage Then
                distance = GetPageExactHeight()
            Else
                distance = GetButtonHeight()
            End If

            Dim nwTp As Integer = Me.Top + distance

            If nwTp > 0 Then nwTp = 0
            If m_EnableSmoothScroll Then
                ScrollTop(nwTp)
            Else
                Me.Top = nwTp
            End If

        Catch ex As Exception
            Throw
        Finally
            isMoving = False
        End Try


    End Sub

    ''' <summary>
    ''' Moves the content left, toward the end. Docking is removed first because a docked control
    ''' ignores changes to Left.
    ''' </summary>
    Public Sub MoveRight()

        Try
            isMoving = True
            Dim distance As Integer

            If Me.Dock <> DockStyle.None Then Me.Dock = DockStyle.None
            If m_MoveByPage Then

                distance = GetPageExactWidth()
            ElseIf ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then

                ' Only the second assignment takes effect: the parent width split across the
                ' visible columns, rounded up. Example: 500 / 3 gives 167.
                If UseFixedColumnWidth Then
                    distance = FixedColumnWidth + (ColumnCount * 6)
                    distance = CInt(Math.Ceiling(CDec(ExactParentSize.Width / VisiblieColumnCount)))

                Else
                    ' With no button width set, one step is the width of the first child.
                    distance = Me.Controls(0).Width

                End If


            Else
                distance = ButtonSize.Width

            End If


            ' Example: Left -100, step 80 and MaxLeft -640 give -180. Any value past MaxLeft is
            ' clamped to MaxLeft.
            Dim lef As Integer = Me.Left - distance
            If lef < MaxLeft Then lef = MaxLeft

            If m_EnableSmoothScroll Then
                ScrollLeft(lef)
            Else
                Me.Left = lef
            End If


        Catch ex As Exception
            Throw
        Finally
            isMoving = False
        End Try


    End Sub

    ''' <summary>
    ''' Jumps straight back to the start position without animation.
    ''' </summary>
    Public Sub MoveFirst()

        Try
            isMoving = True
            If IsVertical Then
                Me.Top = 0
            Else
                Me.Left = 0
            End If
        Catch ex As Exception
            Throw
        Finally
            isMoving = False
        End Try

    End Sub

    ''' <summary>
    ''' Mirror of MoveRight: it adds the step and clamps at 0 instead of at MaxLeft.
    ''' </summary>
    Public Sub MoveLeft()

        Try

            isMoving = True
            Dim distance As Integer

            If Me.Dock <> DockStyle.None Then Me.Dock = DockStyle.None
            If m_MoveByPage Then

                distance = GetPageExactWidth()

            ElseIf ButtonSize.Width = 0 AndAlso Me.Controls.Count > 0 Then

                If UseFixedColumnWidth Then
                    distance = FixedColumnWidth + (ColumnCount * 6)
                    distance = CInt(Math.Ceiling(CDec(ExactParentSize.Width / VisiblieColumnCount)))

                Else
                    distance = Me.Controls(0).Width

                End If


            Else
                distance = ButtonSize.Width

            End If

            Dim lef As Integer = Me.Left + distance
            If lef > 0 Then lef = 0

            If m_EnableSmoothScroll Then
                ScrollLeft(lef)
            Else
                Me.Left = lef
            End If


        Catch ex As Exception
            Throw
        Finally
            isMoving = False
        End Try


    End Sub

    ''' <summary>
    ''' Animates Left toward newLeft. Each step covers Divisor percent of the distance still
    ''' remaining. When the rounded step reaches 0, the whole remaining distance is taken, so the
    ''' loop always finishes at the target unless it is interrupted.
    ''' </summary>
    Private Sub ScrollLeft(ByVal newLeft As Integer)
        Try
            isScrolling = True

            ' If isbusy is already set, interuptme becomes set here, and the first check inside
            ' the loop returns before any step is taken. The Finally block clears both flags.
            If isbusy Then interuptme = True
            Try
                isbusy = True
                Dim stepx As Integer
                Dim NewLeftVal As Decimal
                Dim FromVal As Integer = Me.Left

                Dim Divisor As Decimal = 20

                If interuptme Then Divisor = 30

                Dim reached As Boolean
                Dim Left2Right As Boolean

                If Me.Left > newLeft Then

                    Left2Right = True
                    stepx = CInt(((Me.Left - newLeft) * 10) / 100)
                    NewLeftVal = Me.Left - newLeft


                Else
                    stepx = CInt(((newLeft - Me.Left) * 10) / 100)
                    NewLeftVal = newLeft - Me.Left


                End If

                ' Recomputed from the remaining distance; the 10 percent values above are
                ' replaced. Example: Left 0, target -200, Divisor 20 gives a first step of 40,
                ' then 32 once 160 remains.
                stepx = CInt(NewLeftVal * Divisor / 100)

                While Not reached
                    If interuptme Then
                        Return
                    End If
                    If Left2Right Then
                        Me.Left -= stepx
                        NewLeftVal = Me.Left - newLeft

                    Else
                        Me.Left += stepx
                        NewLeftVal = newLeft - Me.Left

                    End If

                    ' Exact arrival ends the loop before the step is recomputed, so no zero-length
                    ' step follows.
                    If NewLeftVal = 0 Then Exit While

                    stepx = CInt(NewLeftVal * Divisor / 100)
                    If stepx = 0 Then stepx = CInt(NewLeftVal)

                    If Left2Right Then
                        reached = CBool(IIf(Me.Left <= newLeft, True, False))
                    Else
                        reached = CBool(IIf(Me.Left >= newLeft, True, False))
                    End If
                End While
                ' Repaints once after the loop rather than after each step.
                Refresh()

            Catch ex As Exception
                Throw ex
            Finally
                isbusy = False
                interuptme = False
            End Try

        Catch ex As Exception
            Throw
        Finally

            isScrolling = False
        End Try


    End Sub


    ''' <summary>
    ''' Animates Top toward newBottom and finishes by snapping to it exactly. Example from MoveTop:
    ''' Top -300 and target 0 give a step of -30, which Top -= applies ten times until Top reaches
    ''' 0.
    ''' </summary>
    Private Sub ScrollTop(ByVal newBottom As Integer)

        Try
            isScrolling = True
            Dim stepx As Integer

            Dim ub As Integer = Me.Top

            Dim Bottom2Top As Boolean
            Dim reached As Boolean

            If Me.Top > newBottom Then


                Bottom2Top = False
                stepx = CInt(((Me.Top + newBottom) * 10) / 100)
            Else
                Bottom2Top = True
                stepx = CInt(((newBottom + Me.Top) * 10) / 100)
            End If

            While Not reached
                ' A zero step would never end the loop, so it is forced to -1.
                If stepx = 0 Then stepx = -1

                If Bottom2Top Then
                    Me.Top -= stepx
                Else
                    Me.Top += stepx
                End If

                ' The step changes by one percent of the target each pass. With a target of 0 it
                ' stays constant.
                stepx = CInt(stepx - ((newBottom * 1) / 100))

                If Bottom2Top Then
                    reached = CBool(IIf(Me.Top >= newBottom, True, False))
                Else
                    reached = CBool(IIf(Me.Top <= newBottom, True, False))
                End If

                Refresh()
            End While
            ' Overshoot from the last step is corrected by placing the panel exactly on the
            ' target.
            Me.Top = newBottom

        Catch ex As Exception
            Throw
        Finally
            isScrolling = False
        End Try
    End Sub

    ''' <summary>
    ''' Animates Top downward toward newBottom. Example: Top 0, target -200 gives a first step of
    ''' 20; each pass subtracts newBottom/100 (here -2), so the steps grow 20, 22, 24 until Top
    ''' passes the target. Top is then snapped to the target.
    ''' </summary>
    Private Sub ScrollBottom(ByVal newBottom As Integer)
        Try
            isMoving = True
            Dim stepx As Integer

            Dim ub As Integer = Me.Top

            Dim reached As Boolean
            Dim Top2Bottom As Boolean

            If Me.Top > newBottom Then

                Top2Bottom = True
                stepx = CInt(((Me.Top - newBottom) * 10) / 100)


            Else
                stepx = CInt(((newBottom - Me.Top) * 10) / 100)

            End If

            While Not reached
                ' A minimum step of 1 ensures the loop always makes progress.
                If stepx = 0 Then stepx = 1

                If Top2Bottom Then
                    Me.Top = Me.Top - stepx
                Else
                    Me.Top = Me.Top + stepx
                End If

                stepx = CInt(stepx - ((newBottom * 1) / 100))

                If Top2Bottom Then
                    reached = CBool(IIf(Me.Top <= newBottom, True, False))
                Else
                    reached = CBool(IIf(Me.Top >= newBottom, True, False))
                End If

            End While
            Refresh()
            Me.Top = newBottom

        Catch ex As Exception
            Throw
        Finally
            isMoving = False
        End Try
    End Sub


    ''' <summary>
    ''' Moves the content up by one page or one button height, clamped at MaxTop.
    ''' </summary>
    Public Sub MoveBottom()

        Try


            isMoving = True
            Dim distance As Integer
            If m_MoveByPage Then

                distance = GetPageExactHeight()
            Else
                distance = GetButtonHeight()
            End If


            Dim nwTp As Integer = Me.Top - distance
            If nwTp < MaxTop Then nwTp = MaxTop
            If m_EnableSmoothScroll Then
                ScrollBottom(nwTp)
            Else
                Me.Top = nwTp
            End If


        Catch ex As Exception
            Throw
        Finally
            isMoving = False

        End Try

    End Sub

    ''' <summary>
    ''' The upper limit for a button is a quarter of the parent in each direction. Example: parent
    ''' 800x400 gives 200x100. Without a parent, or with a zero size, the limit is 40.
    ''' </summary>
    Private ReadOnly Property MaxButtonSize() As Size
        Get
            Dim mxW As Integer = 40

            If Me.Width = 0 OrElse Parent Is Nothing Then
            Else : mxW = CInt(Parent.Width / 4)

            End If

            Dim mxH As Integer = 40

            If Me.Height = 0 OrElse Parent Is Nothing Then
            Else : mxH = CInt(Parent.Height / 4)

            End If

            Return New Size(mxW, mxH)

        End Get
    End Property

    ''' <summary>
    ''' The lower limit is fixed at 40x40, so any width or height under 40 becomes 40.
    ''' </summary>
    Private ReadOnly Property MinButtonSize() As Size
        Get
            Dim mxW As Integer = 40
            Dim mxH As Integer = 40


            Return New Size(mxW, mxH)

        End Get
    End Property

    ''' <summary>
    ''' Uses the explicit ButtonSize, or the first child's width when none is set, clamped between
    ''' the minimum and the maximum. Example: a 30-pixel child gives 40.
    ''' </summary>
    Private Function GetButtonWidth() As Integer
        Dim width As Integer

        If m_ButtonSize.Width = 0 AndAlso Controls.Count > 0 Then
            width = Controls(0).Width
        Else
            width = m_ButtonSize.Width
        End If

        If width > MaxButtonSize.Width Then
            Return MaxButtonSize.Width
        ElseIf width < MinButtonSize.Width Then
            Return MinButtonSize.Width
        Else
            Return width
        End If

    End Function


    ''' <summary>
    ''' Same clamp for height. Example: parent height 400 and a 150-pixel child give 100, a quarter
    ''' of the parent.
    ''' </summary>
    Private Function GetButtonHeight() As Integer
        Dim height As Integer

        If m_ButtonSize.Height = 0 AndAlso Controls.Count > 0 Then
            height = Controls(0).Height
        Else
            height = m_ButtonSize.Height
        End If

        If height > MaxButtonSize.Height Then
            Return MaxButtonSize.Height
        ElseIf height < MinButtonSize.Height Then
            Return MinButtonSize.Height
        Else
            Return height
        End If

    End Function

    ''' <summary>
    ''' Setting the size re-runs the layout rebuild through ResizeAllButtons.
    ''' </summary>
    <DefaultValue(GetType(Size), "")>
    Public Property ButtonSize() As Size
        Get
            Return m_ButtonSize
        End Get
        Set(ByVal value As Size)
            m_ButtonSize = value

            ResizeAllButtons()
        End Set
    End Property


    ''' <summary>
    ''' Switching orientation resets the scroll position to the start. It also changes how the table
    ''' grows when it runs out of cells: columns when vertical, rows when horizontal.
    ''' </summary>
    <DefaultValue(False)>
    Public Property IsVertical() As Boolean
        Get
            Return m_IsVertical
        End Get
        Set(ByVal value As Boolean)
            If m_IsVertical = value Then Return
            m_IsVertical = value

            Top = 0
            Left = 0
            If value Then
                GrowStyle = TableLayoutPanelGrowStyle.AddColumns

            Else
                GrowStyle = TableLayoutPanelGrowStyle.AddRows

            End If

            ResizeAllButtons()

        End Set
    End Property


    <DefaultValue(False)>
    Public Property IsDocked() As Boolean
        Get
            Return m_IsDocked
        End Get
        Set(ByVal value As Boolean)
            m_IsDocked = value

            ResizeAllButtons()
        End Set
    End Property

    ''' <summary>
    ''' The previous button is shown only when the content is scrolled away from the start.
    ''' </summary>
    Friend ReadOnly Property ShowPreviousButton() As Boolean
        Get
            If IsVertical Then
                If Top = 0 Then Return False
            Else
                If Left = 0 Then Return False
            End If
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Vertical compares for exact equality with MaxTop; horizontal treats anything at or past
    ''' MaxLeft as the end.
    ''' </summary>
    Friend ReadOnly Property ShowNextButton() As Boolean
        Get
            If IsVertical Then
                If Top = MaxTop Then Return False
            Else
                If Left <= MaxLeft Then Return False

            End If
            Return True

        End Get
    End Property

    Public Event ValidateScrollButtons(ByVal sender As Object, ByVal e As EventArgs)

#End Region

#Region "Resize Buttons Procedure"

    ''' <summary>
    ''' Shadows the base method, so only calls made through this type set suspendLyt. Calls through
    ''' a base-typed reference go to the base method and leave the flag unchanged.
    ''' </summary>
    Public Shadows Sub SuspendLayout()
        MyBase.SuspendLayout()
        suspendLyt = True

    End Sub
    ''' <summary>
    ''' When the caller has already suspended layout, this method leaves suspend and resume to the
    ''' caller, so the rebuild runs once at the caller's ResumeLayout. Exceptions from Clear are
    ''' swallowed.
    ''' </summary>
    Public Sub ClearControls()
        Dim Nolyt As Boolean
        If suspendLyt Then Nolyt = True
        Try

            If Not Nolyt Then Me.SuspendLayout()

            Me.Controls.Clear()

        Catch ex As Exception

        Finally
            If Not Nolyt Then Me.ResumeLayout()
        End Try
    End Sub
    ''' <summary>
    ''' The flag is cleared before ResizeAllButtons runs; otherwise ResizeAllButtons would return at
    ''' once.
    ''' </summary>
    Public Shadows Sub ResumeLayout()
        suspendLyt = False
        MyBase.ResumeLayout()
        ResizeAllButtons()

    End Sub

    ''' <summary>
    ''' The owning container. The rebuild returns early until it is set, and its SizeChanged event
    ''' resizes this panel.
    ''' </summary>
    Friend WithEvents MainTBL As ScrollTBlyt

    ''' <summary>
    ''' The visible area inside the owner's inner table, with this panel's vertical padding and
    ''' margin removed from the height only. Example: inner 600x300, padding 5+5, margin 3+3 gives
    ''' 600x284. Without an inner table it returns Nothing, which is an empty 0x0 Size.
    ''' </summary>
    Private ReadOnly Property ExactParentSize() As Size
        Get

            If Parent Is Nothing Then Return MyBase.Size

            If MainTBL Is Nothing Then Return Nothing
            If MainTBL.innerddTbl Is Nothing Then Return Nothing
            Dim height As Integer = MainTBL.innerddTbl.Height
            Dim width As Integer = MainTBL.innerddTbl.Width


            height -= (Padding.Top + Padding.Bottom)
            height -= (Margin.Top + Margin.Bottom)

            Return New Size(width, height)
        End Get
    End Property


    ''' <summary>
    ''' Splits the available area into equal cells. Example: 12 controls, 4 columns, width 400 and
    ''' height 300 with no padding or margin give 3 rows and a 100x100 cell. Counts from a foreign
    ''' collection are added to this panel's own count. No controls, or an exception, gives an empty
    ''' Size.
    ''' </summary>
    Private Function GetButtonExSize(ByVal CtlCol As Control.ControlCollection) As Size


        Try

            Dim ctlCount As Integer = CtlCol.Count
            If CtlCol IsNot Controls Then ctlCount += Controls.Count

            Dim avlWd As Integer = Width - Padding.Left - Padding.Right - Margin.Left - Margin.Right
            avlWd -= (ButtonPadding.Left + ButtonPadding.Right) * ColumnCount
            avlWd -= (ButtonMargin.Left + ButtonMargin.Right) * ColumnCount

            If ctlCount = 0 Then Return Nothing

            Dim cols As Integer = Convert.ToInt32(Math.Ceiling(CDec(ctlCount / ColumnCount)))

            Dim avlHc As Integer = CInt(avlWd / ColumnCount)
            Dim avlHt As Integer = Height - (ButtonMargin.Top + ButtonMargin.Bottom) * cols
            Dim avlVc As Integer = CInt(avlHt / cols)
            Return New Size(avlHc, avlVc)
        Catch ex As Exception

        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Applied to current children in the setter and to each new child in ControlAdded.
    ''' </summary>
    Private m_ButtonPadding As Padding
    <DefaultValue("")> _
    Public Property ButtonPadding() As Padding
        Get
            Return m_ButtonPadding
        End Get
        Set(ByVal value As Padding)
            m_ButtonPadding = value
            Try
                For Each ctl As Control In Controls
                    ctl.Padding = value
                Next
            Catch ex As Exception

            End Try

        End Set
    End Property
    Private m_ButtonMargin As Padding

    <DefaultValue("")> _
    Public Property ButtonMargin() As Padding
        Get
            Return m_ButtonMargin
        End Get
        Set(ByVal value As Padding)
            m_ButtonMargin = value
            Try
                For Each ctl As Control In Controls
                    ctl.Margin = value
                Next
            Catch ex As Exception

            End Try

        End Set
    End Property


    ''' <summary>
    ''' Set by the shadowed SuspendLayout and cleared by ResumeLayout. While it is set,
    ''' ResizeAllButtons does nothing.
    ''' </summary>
    Private suspendLyt As Boolean


    ''' <summary>
    ''' Rebuilds rows and columns, then caches MaxLeft for the drag handler and cancels any press in
    ''' progress. It returns early when there is no parent or while layout is suspended.
    ''' </summary>
    Private Sub ResizeAllButtons()


        If Parent Is Nothing Then Return

        If suspendLyt Then Return

        Try
            validateVIsibleColumns()

        Catch ex As Exception
            Throw
        Finally
            suspendLyt = False

        End Try

        chachedMaxLef = MaxLeft

        isPressed = False

    End Sub

    Private Sub EnsureVisiblity()

    End Sub


    ''' <summary>
    ''' Same as the parameterless overload, passing performLayout to the base.
    ''' </summary>
    Public Shadows Sub ResumeLayout(ByVal performLayout As Boolean)
        suspendLyt = False
        MyBase.ResumeLayout(performLayout)
        ResizeAllButtons()

    End Sub
    Public Sub AddControl(ByVal ctl As Control)
        Controls.Add(ctl)
    End Sub

    ''' <summary>
    ''' Draws only while isSearching is set. A child whose index is not in SelectedIndexs gets a
    ''' darkening gradient; a selected child gets a light wash. SelectedIndexs must be assigned
    ''' before isSearching is set.
    ''' </summary>
    Private Sub Btn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        If Not isSearching Then Return

        If Not SelectedIndexs.Contains(Controls.IndexOf(CType(sender, Control))) Then

            Dim lgnBrush As New Drawing2D.LinearGradientBrush(e.ClipRectangle, _
                                                                 Color.FromArgb(80, 0, 0, 0), Color.Gainsboro, _
                                                                 LinearGradientMode.Vertical)


            e.Graphics.FillRectangle(lgnBrush, e.ClipRectangle)
            lgnBrush.Dispose()

        Else

            Dim lgnBrush As New Drawing2D.LinearGradientBrush(e.ClipRectangle, _
                                                                 Color.FromArgb(50, 255, 255, 255), Color.FromArgb(20, Color.DarkGray), _
                                                                 LinearGradientMode.Vertical)


            e.Graphics.FillRectangle(lgnBrush, e.ClipRectangle)
            lgnBrush.Dispose()
        End If


    End Sub

    Friend SelectedIndexs As List(Of Integer)
    Friend isSearching As Boolean

    ''' <summary>
    ''' Adds all controls in one call and rebuilds the layout once afterward, instead of once per
    ''' control.
    ''' </summary>
    Public Sub AddControl(ByVal ctls() As Control)
        Try
            AddingRange = True
            Controls.AddRange(ctls)

        Catch ex As Exception
            Throw
        Finally
            AddingRange = False

        End Try

        ResizeAllButtons()

    End Sub
    Private AddingRange As Boolean

#End Region

#Region "Reation with Columns / Rows"

    ''' <summary>
    ''' How many columns fit across the visible area; this divides the parent width into column
    ''' widths.
    ''' </summary>
    Private m_VisiblieColumnCount As Integer = 5

    <System.ComponentModel.DefaultValue(5)> _
    Public Property VisiblieColumnCount() As Integer
        Get
            Return m_VisiblieColumnCount
        End Get
        Set(ByVal value As Integer)
            ' Assigning the same value again returns without rebuilding.
            If m_VisiblieColumnCount = value Then Return
            m_VisiblieColumnCount = value
            validateVIsibleColumns()
        End Set
    End Property
    Private m_VisibliRowCount As Integer = 5

    <System.ComponentModel.DefaultValue(5)> _
    Public Property VisibliRowCount() As Integer
        Get
            Return m_VisibliRowCount
        End Get
        Set(ByVal value As Integer)
            If m_VisibliRowCount = value Then Return
            m_VisibliRowCount = value
            ' The table's RowCount follows the visible row count directly.
            RowCount = value
            validateVIsibleColumns()
        End Set
    End Property

    Private m_UseFixedRowHeight As Boolean
    Private m_UseFixedColumnWidth As Boolean = False


    <System.ComponentModel.DefaultValue(False)> _
    Public Property UseFixedRowHeight() As Boolean
        Get
            Return m_UseFixedRowHeight
        End Get
        Set(ByVal value As Boolean)
            m_UseFixedRowHeight = value
            validateVIsibleColumns()

        End Set
    End Property

    ''' <summary>
    ''' When set, the panel width becomes FixedColumnWidth times ColumnCount instead of a share of
    ''' the parent width.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property UseFixedColumnWidth() As Boolean

    <DefaultValue(100)> _
    Public Property FixedColumnWidth() As Integer

#End Region

#Region "Creating Scroll ToolBar Behind The CurtainInside The TableLayout"

    ''' <summary>
    ''' The getter never returns less than 10, whatever was stored.
    ''' </summary>
    Private m_RowHeight As Integer = 50
    <DefaultValue(50)> _
    Public Property RowHeight() As Integer
        Get
            If m_RowHeight < 10 Then
                Return 10
            Else
                Return m_RowHeight
            End If
        End Get
        Set(ByVal value As Integer)
            m_RowHeight = value
            validateVIsibleColumns()
        End Set
    End Property

    ''' <summary>
    ''' In fixed-height mode it builds absolute rows plus a final percent row that absorbs leftover
    ''' space. Otherwise it builds equal percent rows. Its SuspendLayout/ResumeLayout pair calls
    ''' ResizeAllButtons, which returns at once while isbusy is set.
    ''' </summary>
    Private Sub RebuildRowStyles()
        Try
            SuspendLayout()

            If Me.m_UseFixedRowHeight Then

                If RowStyles.Count - 1 <> m_VisibliRowCount - 1 Then
                    RowCount = m_VisibliRowCount + 1

                    ' Example: RowHeight 50 and 5 rows need 250. If the parent is only 200 high,
                    ' each row becomes the panel height divided by 5; otherwise each row stays 50.
                    Dim newHt As Integer = RowHeight * m_VisibliRowCount
                    Dim height As Integer
                    If newHt > ExactParentSize.Height Then
                        height = Me.Height
                        newHt = CInt(height / m_VisibliRowCount)
                    Else
                        newHt = RowHeight

                    End If


                    ' The bound is inclusive, so visible count + 1 absolute rows are written
                    ' before the filler row.
                    For i As Integer = 0 To m_VisibliRowCount

                        If RowStyles.Count > i Then
                            RowStyles(i).Height = newHt
                            RowStyles(i).SizeType = SizeType.Absolute


                        Else
                            RowStyles.Add(New RowStyle(SizeType.Absolute, newHt))
                        End If

                    Next


                    If RowStyles.Count < m_VisibliRowCount + 2 Then

                        RowStyles.Add(New RowStyle(SizeType.Percent, 100))
                    Else
                        RowStyles(m_VisibliRowCount + 1).Height = 100
                        RowStyles(m_VisibliRowCount + 1).SizeType = SizeType.Percent

                    End If

                End If


            Else
                If RowStyles.Count - 1 <> m_VisibliRowCount Then
                    RowStyles.Clear()
                    RowCount = m_VisibliRowCount
                    ' Integer share per row: 5 rows give 20 percent each, 3 rows give 33.
                    Dim newHt As Integer = CInt(100 / m_VisibliRowCount)

                    For i As Integer = 0 To m_VisibliRowCount
                        RowStyles.Add(New RowStyle(SizeType.Percent, newHt))

                    Next

                End If
            End If
        Catch ex As Exception
            Throw

        Finally
            ResumeLayout()
        End Try
    End Sub

    ''' <summary>
    ''' Realigns existing column styles without changing the column count. In percentage mode it
    ''' returns at once. Otherwise every column gets the parent width divided by the visible count,
    ''' and the panel width becomes that share times ColumnCount. Example: 500 / 5 = 100, and 8
    ''' columns give 800.
    ''' </summary>
    Friend Sub ValidColumnStyles(Optional ByVal ignorebusy As Boolean = False)

        If MainTBL Is Nothing Then Return

        If UsePrecentageColumnWidth Then Return
        If UsePrecentageColumnWidth Then
            crclnWid = 100.0 / VisiblieColumnCount
        Else
            crclnWid = ExactParentSize.Width / VisiblieColumnCount

        End If

        For Each colStyl As ColumnStyle In ColumnStyles

            If colStyl.Width <> crclnWid Then
                colStyl.Width = CSng(crclnWid)
            End If

        Next

        If UseFixedColumnWidth Then
            Dim ud As Integer = FixedColumnWidth * ColumnCount
            If Width <> ud Then
                Width = ud
            End If
        Else
            Dim nwWi As Integer = CInt(crclnWid * ColumnCount)
            If Width <> nwWi Then
                Width = nwWi
            End If
        End If



    End Sub

    Private crclnWid As Double
    Private m_UsePrecentageColumnWidth As Boolean = False

    ''' <summary>
    ''' Only when the column count differs from ActualColumnCount does it reset the count and
    ''' rewrite every style. Otherwise it falls through to ValidColumnStyles. Example in percentage
    ''' mode: 4 visible columns give 25 percent each.
    ''' </summary>
    Private Sub RebuildColumnStyles()


        If UsePrecentageColumnWidth Then
            If ColumnCount <> ActualColumnCount Then
                ColumnCount = ActualColumnCount

                crclnWid = 100.0 / VisiblieColumnCount
                Dim rm As Double = 0
                For i As Integer = 0 To ColumnCount
                    If ColumnStyles.Count > i Then
                        ColumnStyles(i).Width = CSng(crclnWid)
                        ColumnStyles(i).SizeType = SizeType.Percent
                    Else
                        ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(crclnWid)))
                    End If

                Next

                If UseFixedColumnWidth Then
                    Dim ud As Integer = FixedColumnWidth * ColumnCount
                    If Width <> ud Then
                        Width = ud
                    End If
                Else
                    ' Parent width divided by the visible count, times the number of columns.
                    ' Example: 600 / 4 * 6 = 900.
                    Dim nwWi As Integer = CInt(ExactParentSize.Width / VisiblieColumnCount * ColumnCount)
                    If Width <> nwWi Then
                        Width = nwWi
                    End If
                End If

            Else

                ValidColumnStyles(True)
            End If

        Else
            If ColumnCount <> ActualColumnCount Then
                ColumnCount = ActualColumnCount
                crclnWid = ExactParentSize.Width / VisiblieColumnCount
                Dim rm As Double = 0
                For i As Integer = 0 To ColumnCount
                    If ColumnStyles.Count > i Then
                        ColumnStyles(i).Width = CSng(crclnWid)
                        ColumnStyles(i).SizeType = SizeType.Absolute
                    Else
                        ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, CSng(crclnWid)))
                    End If

                Next


                If UseFixedColumnWidth Then
                    Dim ud As Integer = FixedColumnWidth * ColumnCount
                    If Width <> ud Then
                        Width = ud
                    End If
                Else
                    Dim nwWi As Integer = CInt(crclnWid * ColumnCount)
                    If Width <> nwWi Then
                        Width = nwWi
                    End If
                End If

            Else

                ValidColumnStyles(True)
            End If
        End If



    End Sub

    ''' <summary>
    ''' Turning the setting on converts all current column styles to equal percent shares. Turning
    ''' it off leaves the styles as they are until the next rebuild.
    ''' </summary>
    Public Property UsePrecentageColumnWidth
        Get
            Return m_UsePrecentageColumnWidth
        End Get
        Set(ByVal value)
            m_UsePrecentageColumnWidth = value
            If value Then
                crclnWid = 100.0 / VisiblieColumnCount
                Dim rm As Double = 0
                For i As Integer = 0 To ColumnCount
                    If ColumnStyles.Count > i Then
                        ColumnStyles(i).Width = CSng(crclnWid)
                        ColumnStyles(i).SizeType = SizeType.Percent
                    Else
                        ColumnStyles.Add(New ColumnStyle(SizeType.Percent, CSng(crclnWid)))
                    End If

                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Entry point for all layout rebuilds. It requires MainTBL and returns while isbusy is set,
    ''' which stops the nested calls made through ResumeLayout and ResizeAllButtons from recursing.
    ''' Rows are built before columns.
    ''' </summary>
    Private Sub validateVIsibleColumns()
        If MainTBL Is Nothing Then Return
        If isbusy Then Return

        Try
            isbusy = True
            If Parent IsNot Nothing Then
                If IsVertical Then

                Else

                End If

            End If

            RebuildRowStyles()
            RebuildColumnStyles()

        Catch ex As Exception
            Throw

        Finally
            isbusy = False
        End Try


    End Sub
    ''' <summary>
    ''' Enough columns to hold every child at the visible row count, never fewer than the visible
    ''' column count. Example: 32 children and 5 rows give 7 columns; 23 children give 5. If the
    ''' division cannot be converted, for example with 0 rows, the catch returns the visible column
    ''' count.
    ''' </summary>
    Public ReadOnly Property ActualColumnCount() As Integer
        Get
            Dim ColCount As Integer
            Try

                ColCount = Controls.Count
                ColCount = CInt(Math.Ceiling(CDec(ColCount / m_VisibliRowCount)))
                If ColCount < m_VisiblieColumnCount Then ColCount = m_VisiblieColumnCount

            Catch ex As Exception
                Return m_VisiblieColumnCount
            End Try

            Return ColCount
        End Get
    End Property

#End Region

#Region "Create Moving Buttons"

    ''' <summary>
    ''' Handlers are removed before being added, so a child that is added again is not hooked twice.
    ''' Each child fills its cell and forwards mouse events for dragging.
    ''' </summary>
    Private Sub ScrollPanel_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded

        e.Control.Padding = ButtonPadding
        e.Control.Margin = ButtonMargin

        If e.Control.Dock <> DockStyle.Fill Then e.Control.Dock = DockStyle.Fill
        RemoveHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        RemoveHandler e.Control.MouseUp, AddressOf tblCats_MouseUP
        RemoveHandler e.Control.MouseMove, AddressOf tblCats_MouseMove
        RemoveHandler e.Control.Paint, AddressOf Btn_Paint

        AddHandler e.Control.Paint, AddressOf Btn_Paint
        AddHandler e.Control.MouseDown, AddressOf tblCats_MouseClick
        AddHandler e.Control.MouseUp, AddressOf tblCats_MouseUP
        AddHandler e.Control.MouseMove, AddressOf tblCats_MouseMove
        e.Control.AllowDrop = True
    End Sub

    ''' <summary>
    ''' Records where the press started along the scroll axis; the drag handler measures distance
    ''' from this point.
    ''' </summary>
    Private Sub tblCats_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        isPressed = True
        If IsVertical Then
            OrgValue = e.Y

        Else
            OrgValue = e.X

        End If

    End Sub

    Private Sub tblCats_MouseUP(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp

        isPressed = False


    End Sub
    Private OrgValue As Integer
    Private isPressed As Boolean
    Private chachedMaxLef As Integer

    ''' <summary>
    ''' Set by dragging and read by MaxLeft to choose how much button space to reserve.
    ''' </summary>
    Private movingDirection As TabAlignment
    Private m_BtnPressed As Boolean
    Private validcount As Integer
    Private oldsize As Size

    ''' <summary>
    ''' Drags the panel by the distance from the press point. A move is ignored if it would pass the
    ''' limit or reach 0 or beyond. Horizontally it snaps to 0 once within 5 percent of the width,
    ''' for example within 50 pixels when the width is 1000. Docked panels do not drag.
    ''' </summary>
    Private Sub tblCats_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If IsDocked Then Return

        If isPressed Then

            If Me.IsVertical Then
                Dim mxT As Integer

                mxT = Me.MaxTop
                Dim dist As Integer = OrgValue - e.Y


                If Me.Top - dist < mxT OrElse Me.Top - dist >= 0 Then

                Else
                    Me.Top -= dist
                End If

            Else

                ' Uses the value cached by ResizeAllButtons rather than recomputing MaxLeft on
                ' every mouse move.
                Dim mxl As Integer = chachedMaxLef
                Dim dist As Integer = OrgValue - e.X

                If Me.Left - dist < mxl OrElse Me.Left - dist >= 0 Then

                Else
                    Dim nwLft As Integer = Me.Left - dist

                    If Me.Left > nwLft Then
                        movingDirection = TabAlignment.Left
                    Else

                        movingDirection = TabAlignment.Right
                    End If

                    If nwLft > ((Me.Width * 5) / 100) * -1 Then nwLft = 0

                    Me.Left = nwLft
                End If

            End If

            Me.Refresh()

        End If

    End Sub
#End Region

#Region "Init And Other Events"

    Public Sub New(ByVal prt As ScrollTBlyt)
        MyBase.New()

        ' Built-in scrollbars are off because scrolling is done by moving the whole panel inside
        ' its parent.
        AutoScroll = False
        HScroll = False
        VScroll = False
        AutoSizeMode = AutoSizeMode.GrowAndShrink
        AutoSize = False
        DoubleBuffered = True

        ' Must be assigned before validateVIsibleColumns, which returns early while MainTBL is
        ' Nothing. Assignment also hooks its SizeChanged event.
        MainTBL = prt

        validateVIsibleColumns()
        Margin = New Padding(0)
        SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub


    ''' <summary>
    ''' Any position change, whether by animation, drag or jump, reports the new percentage.
    ''' </summary>
    Private Sub ScrollPanel_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        RaiseEvent ScrollChanged(Me, e, CurrentPos)
    End Sub

    ''' <summary>
    ''' With no children left, the panel returns to the start position so no empty offset remains.
    ''' </summary>
    Private Sub ScrollTableLayoutBase_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles MyBase.ControlRemoved
        If Controls.Count = 0 Then
            Top = 0
            Left = 0
        End If
    End Sub

    ''' <summary>
    ''' Every resize rebuilds the row styles directly, without going through validateVIsibleColumns.
    ''' </summary>
    Private Sub ScrollTableLayoutBase_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        RebuildRowStyles()

    End Sub

    ''' <summary>
    ''' Holds isbusy while resizing, so the SizeChanged chain cannot run a full rebuild part way
    ''' through. The panel width follows the owner's inner table, or the fixed column width when
    ''' that is enabled.
    ''' </summary>
    Private Sub MainTBL_SizeChanged(sender As Object, e As EventArgs) Handles MainTBL.SizeChanged
        Try
            isbusy = True
            If IsVertical Then
                If UseFixedColumnWidth Then
                    Dim ud As Integer = FixedColumnWidth * ColumnCount
                    If Width <> ud Then
                        Width = ud
                    End If
                Else

                    If Width <> MainTBL.innerddTbl.Width Then
                        Width = MainTBL.innerddTbl.Width
                    End If

                End If


            Else

                If UseFixedColumnWidth Then
                    Dim ud As Integer = FixedColumnWidth * ColumnCount

                    ' The value computed above is replaced by a whole-pixel column share. Example:
                    ' 500 / 3 floors to 166, and 6 columns give 996. Left resets to 0 whenever
                    ' this width changes.
                    ud = CInt(Math.Floor(CDec(ExactParentSize.Width / VisiblieColumnCount)))

                    ud *= ColumnCount

                    If Width <> ud Then
                        Width = ud
                        Left = 0

                    End If
                Else

                    If Width <> MainTBL.innerddTbl.Width Then
                        Width = MainTBL.innerddTbl.Width
                    End If
                End If


                ' Horizontally the height follows the usable height of the owner.
                Height = ExactParentSize.Height


            End If


        Catch ex As Exception
            Throw
        Finally
            isbusy = False

        End Try
    End Sub

#End Region

End Class
