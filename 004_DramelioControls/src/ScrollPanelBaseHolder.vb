' Wraps a scrollable inner panel (pnl) with a strip of arrow buttons so its child controls can be
' scrolled horizontally or vertically. Most properties and move methods pass straight through to
' pnl, while the holder itself owns orientation, arrow visibility and button layout. Size changes,
' control additions and removals, and pnl's scroll events all lead to ValidatePanel or
' ValidateScrollButtonVisiblity, which show the arrow strip only when pnl is larger than the
' holder along the scroll axis. When the arrow container resizes, tblFunctions_SizeChanged splits
' it between the buttons and SetButtonImage picks an icon size to match.
Imports System.Drawing.Drawing2D
Public Class ScrollPanelBaseHolder
    Inherits Dramelio.Controls.GradiantUserControl

    ''' <summary>
    ''' Raised from pnl_ScrollChanged with the sender, arguments and position that pnl reports,
    ''' passed on unchanged.
    ''' </summary>
    Public Event ScrollChanged(sender As Object, e As EventArgs, pos As Double)
    Dim m_Isvertical As Boolean
    Dim m_ShowArrows As Boolean = True
    Dim m_UseOneScrollButton As Boolean
    Dim tempindex As Integer
    ''' <summary>
    ''' Pixel size of the arrow icons currently on the buttons; SetButtonImage compares against it
    ''' so images are only reassigned when the size bracket changes, and setting it to 0 forces a
    ''' reassignment.
    ''' </summary>
    Dim m_ButtonImageSize As Integer = 32
    ''' <summary>
    ''' Picks arrow icons from the button thickness across the scroll direction. When horizontal, a
    ''' height of 34 or more gets 32px icons, 26 to 33 gets 24px and 25 or less gets 16px, so a
    ''' height of 28 loads the 24px pair. When vertical, every width bracket loads the 32px down/up
    ''' pair.
    ''' </summary>
    Private Sub SetButtonImage()
        If IsVertical Then
            If btnMoveNext.Width >= 34 Then
                If m_ButtonImageSize <> 32 Then
                    btnMoveNext.Image = My.Resources.arrow_solid_down_32
                    btnMovePrevouis.Image = My.Resources.arrows_arrow_solid_up_32
                    m_ButtonImageSize = 32
                End If
            ElseIf btnMoveNext.Width > 25 Then
                If m_ButtonImageSize <> 32 Then
                    btnMoveNext.Image = My.Resources.arrow_solid_down_32
                    btnMovePrevouis.Image = My.Resources.arrows_arrow_solid_up_32
                    m_ButtonImageSize = 32
                End If
            Else
                If m_ButtonImageSize <> 32 Then
                    btnMoveNext.Image = My.Resources.arrow_solid_down_32
                    btnMovePrevouis.Image = My.Resources.arrows_arrow_solid_up_32
                    m_ButtonImageSize = 32
                End If
            End If
        Else
            If btnMoveNext.Height >= 34 Then
                If m_ButtonImageSize <> 32 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_32
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_32
                    m_ButtonImageSize = 32
                End If
            ElseIf btnMoveNext.Height > 25 Then
                If m_ButtonImageSize <> 24 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_24
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_24
                    m_ButtonImageSize = 24
                End If

            Else
                If m_ButtonImageSize <> 16 Then
                    btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_16
                    btnMovePrevouis.Image = My.Resources.arrow_solid_left_16
                    m_ButtonImageSize = 16
                End If

            End If
        End If
    End Sub


    ''' <summary>
    ''' Starts horizontal, so the right/left 32px icons match m_ButtonImageSize; undocking both
    ''' buttons lets tblFunctions_SizeChanged size and place them by hand.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        pnl.BackColor = Color.Transparent
        btnMoveNext.Image = My.Resources.arrows_arrow_solid_right_32
        btnMovePrevouis.Image = My.Resources.arrow_solid_left_32
        m_ButtonImageSize = 32
        btnMovePrevouis.Dock = DockStyle.None
        btnMoveNext.Dock = DockStyle.None
        ValidateButtons()

    End Sub
    <System.ComponentModel.DefaultValue(False)>
    Public Property EnableSmoothScroll As Boolean
        Get
            Return Me.pnl.EnableSmoothScroll
        End Get
        Set(value As Boolean)
            Me.pnl.EnableSmoothScroll = value
        End Set
    End Property


    <System.ComponentModel.DefaultValue(False)>
    Public Property IsVertical As Boolean
        Get
            Return m_Isvertical
        End Get
        Set(ByVal value As Boolean)
            ' The flag is stored and pushed to pnl before ValidateButtons redocks the strip and
            ' resizes pnl, and pnl goes back to the origin so the new axis starts unscrolled. If
            ' any step throws, only the holder's own flag is set back.
            Try
                If m_Isvertical = value Then Return
                m_Isvertical = value
                pnl.m_IsVertical = value
                ValidateButtons()
                pnl.Top = 0
                pnl.Left = 0
                ' The arrows point another way now, so they are set again whatever their size.
                m_ButtonImageSize = 0
                SetButtonImage()

            Catch ex As Exception

                m_Isvertical = Not value
            End Try
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(ScrollPanelControlType), "0")>
    Public Property ControlsType As ScrollPanelControlType
        Get
            Return pnl.ControlsType
        End Get
        Set(ByVal value As ScrollPanelControlType)
            pnl.ControlsType = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    <System.ComponentModel.DefaultValue(True)>
    Public Property ShowArrows As Boolean
        Get
            Return m_ShowArrows
        End Get
        Set(ByVal value As Boolean)
            ' BringToFront keeps the arrow container drawn above pnl where the two overlap.
            m_ShowArrows = value
            tblFunctions.Visible = value
            tblFunctions.BringToFront()

        End Set
    End Property
    ''' <summary>
    ''' True when pnl is larger than the holder along the scroll axis. Horizontal checks allow 10
    ''' extra pixels: a holder 200 wide with pnl 195 wide gives 200 &lt; 205, so arrows are needed.
    ''' Vertical checks compare the heights directly.
    ''' </summary>
    Friend ReadOnly Property RequiredScrollbutton As Boolean
        Get
            If IsVertical = False Then
                If Me.Width < pnl.Width + 10 Then
                    Return True
                Else
                    Return False
                End If
            Else
                If Me.Height < pnl.Height Then
                    Return True
                Else
                    Return False
                End If
            End If
        End Get
    End Property
    Public Sub AddControl(ByVal ctl As Control)
        pnl.Controls.Add(ctl)

    End Sub
    Public Sub RemoveBtn(ByVal ctl As Control)
        pnl.Controls.Remove(ctl)
    End Sub

    Public Sub RemoveBtn(ByVal index As Integer)
        pnl.RemoveBtn(index)
    End Sub

    Public ReadOnly Property MyControls As ControlCollection
        Get
            Return pnl.Controls
        End Get
    End Property

    Public Sub ClearControls()
        pnl.Controls.Clear()
    End Sub

    <System.ComponentModel.Browsable(False)>
    Public ReadOnly Property ControlsPanel As ScrollPanelBase
        Get
            Return pnl
        End Get
    End Property
    <System.ComponentModel.DefaultValue(False)>
    Public Property UseOneScrollButton As Boolean
        Get
            Return m_UseOneScrollButton
        End Get
        Set(ByVal value As Boolean)
            ' In one-button mode only btnMoveNext stays, and the previous button is detached from
            ' its parent. Turning the mode off re-parents the previous button beside btnMoveNext.
            m_UseOneScrollButton = value
            If value Then
                If btnMovePrevouis.Parent IsNot Nothing Then
                    btnMovePrevouis.Parent.Controls.Remove(btnMovePrevouis)
                End If
                btnMoveNext.Visible = True

            Else
                btnMovePrevouis.Parent = btnMoveNext.Parent
            End If
            ValidateScrollButtonVisiblity()
        End Set
    End Property

    ''' <summary>
    ''' The arrow strip docks on the right for horizontal scrolling and at the bottom for vertical,
    ''' and then pnl is resized for the new axis.
    ''' </summary>
    Private Sub ValidateButtons()
        If IsVertical = False Then
            tblAll.Dock = DockStyle.Right

        Else
            tblAll.Dock = DockStyle.Bottom

        End If
        ValidatePanel()
    End Sub
    <System.ComponentModel.DefaultValue(30)>
    Public Property NavigationSize As Integer = 30

    ''' <summary>
    ''' Pins pnl's cross-axis size to the holder by giving it equal minimum and maximum sizes, while
    ''' a 0 on the scroll axis leaves that dimension free to grow with the content. The arrow strip
    ''' gets NavigationSize along the scroll axis. The Finally block resumes pnl's layout even when
    ''' a size assignment throws.
    ''' </summary>
    Friend Sub ValidatePanel()
        Try
            pnl.SuspendLayout()
            If IsVertical = True Then
                tblAll.Height = NavigationSize
                pnl.MaximumSize = New Size(Me.Width, 0)
                pnl.MinimumSize = New Size(Me.Width, 0)
                pnl.Size = New Size(Me.Width, pnl.Height)
            Else
                tblAll.Width = NavigationSize
                pnl.MaximumSize = New Size(0, Me.Height)
                pnl.MinimumSize = New Size(0, Me.Height)
                pnl.Size = New Size(pnl.Size.Width, Me.Height)
            End If
        Catch ex As Exception
            Throw ex
        Finally


            pnl.ResumeLayout()
        End Try
        ValidateScrollButtonVisiblity()
    End Sub

    Public ReadOnly Property MoveRightButton As gButton
        Get
            Return btnMovePrevouis
        End Get
    End Property

    Public ReadOnly Property MoveButtomButton As gButton
        Get
            Return btnMoveNext
        End Get
    End Property

    ''' <summary>
    ''' Handled on MouseDown, so scrolling starts on press; the next button moves down when vertical
    ''' and right otherwise.
    ''' </summary>
    Private Sub btnMoveBottom_Click(sender As Object, e As EventArgs) Handles btnMoveNext.MouseDown
        If IsVertical = True Then
            Me.pnl.MoveBottom()
        Else
            Me.pnl.MoveRight()

        End If
    End Sub

    ''' <summary>
    ''' Also runs on MouseDown, moving toward the top when vertical and left otherwise.
    ''' </summary>
    Private Sub btnMoveRight_Click(sender As Object, e As EventArgs) Handles btnMovePrevouis.MouseDown


        If IsVertical = True Then
            Me.pnl.MoveTop()
        Else
            Me.pnl.MoveLeft()

        End If
    End Sub
    Private Sub teststyle()
        btnMoveNext.Parameters.ColorStyle = FadedColorStyle.SimpleBlack
        btnMovePrevouis.Parameters.ColorStyle = FadedColorStyle.SimpleBlack
    End Sub
    ''' <summary>
    ''' Suspends both the holder and the inner panel so that bulk changes relayout neither until
    ''' resumed.
    ''' </summary>
    Public Overloads Sub SuspendLayout()
        MyBase.SuspendLayout()
        pnl.SuspendLayout()
    End Sub
    Public Overloads Sub ResumeLayout()
        ' Routes to the Boolean overload, which resumes both the holder and pnl without forcing an
        ' immediate layout.
        ResumeLayout(False)
    End Sub
    <System.ComponentModel.DefaultValue(GetType(Size), "")>
    Public Property ButtonSize As Size
        Get
            Return pnl.ButtonSize
        End Get
        Set(ByVal value As Size)
            pnl.ButtonSize = value
        End Set
    End Property

    Public Sub MoveRight()
        pnl.MoveRight()
    End Sub

    Public Sub MoveLeft()
        pnl.MoveLeft()
    End Sub

    <System.ComponentModel.DefaultValue(False)>
    Public Property MoveByPage As Boolean
        Get
            Return pnl.MoveByPage
        End Get
        Set(ByVal value As Boolean)
            pnl.MoveByPage = value
        End Set
    End Property

    Public Sub MoveFirst()
        pnl.MoveFirst()
    End Sub
    Public Overloads Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        pnl.ResumeLayout(performLayout)
    End Sub

    ''' <summary>
    ''' A positive delta scrolls toward the top or left; a zero or negative delta scrolls toward the
    ''' bottom or right.
    ''' </summary>
    Private Sub ScrollPanelBlock_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        If e.Delta > 0 Then
            If IsVertical = True Then
                Me.pnl.MoveTop()
            Else
                Me.pnl.MoveLeft()
            End If
        ElseIf IsVertical = True Then
            Me.pnl.MoveBottom()
        Else
            Me.pnl.MoveRight()

        End If

    End Sub

    Private Sub ScrollPanelBlock_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ValidatePanel()
    End Sub

    Private Sub pnl_ControlAdded(sender As Object, e As ControlEventArgs) Handles pnl.ControlAdded
        ValidateScrollButtonVisiblity()
    End Sub

    Private Sub pnl_ControlRemoved(sender As Object, e As ControlEventArgs) Handles pnl.ControlRemoved
        ValidateScrollButtonVisiblity()
    End Sub
    ''' <summary>
    ''' Sets ShowArrows to RequiredScrollbutton whenever the two differ, in both button modes, so
    ''' the strip's visibility changes only when the need to scroll changes.
    ''' </summary>
    Private Sub ValidateScrollButtonVisiblity()

        If m_UseOneScrollButton = True Then
            If ShowArrows <> RequiredScrollbutton Then
                ShowArrows = RequiredScrollbutton
            End If
        Else

            If ShowArrows <> RequiredScrollbutton Then
                ShowArrows = RequiredScrollbutton
            End If
        End If
    End Sub

    Private Sub pnl_Scroll(sender As Object, e As ScrollEventArgs) Handles pnl.Scroll
        ValidateScrollButtonVisiblity()
    End Sub

    ''' <summary>
    ''' Forwards the event first, then sets each button's visibility from pnl's flags; in one-button
    ''' mode the single button stays visible.
    ''' </summary>
    Private Sub pnl_ScrollChanged(sender As Object, e As EventArgs, pos As Double) Handles pnl.ScrollChanged
        RaiseEvent ScrollChanged(sender, e, pos)
        If m_UseOneScrollButton = True Then

            btnMoveNext.Visible = True

        Else
            btnMoveNext.Visible = pnl.ShowNextButton
            btnMovePrevouis.Visible = pnl.ShowPreviousButton
        End If
    End Sub

    Public ReadOnly Property MoveButtonsContainer As Panel
        Get
            Return tblFunctions
        End Get
    End Property

    ''' <summary>
    ''' Splits the container's inner area, its size minus margins, between the buttons: stacked when
    ''' horizontal, side by side with one pixel less width when vertical. For example, a horizontal
    ''' container 30 by 60 with 3 pixel margins gives two 24 by 27 buttons, with the previous one at
    ''' Top 27. In one-button mode btnMoveNext takes the whole inner area.
    ''' </summary>
    Private Sub tblFunctions_SizeChanged(sender As Object, e As EventArgs) Handles tblFunctions.SizeChanged
        If IsVertical = False Then
            Dim pnlsize As Size = New Size(tblFunctions.Width - tblFunctions.Margin.Left - tblFunctions.Margin.Right, (tblFunctions.Height - tblFunctions.Margin.Top - tblFunctions.Margin.Bottom) / 2)
            If m_UseOneScrollButton = True Then
                btnMoveNext.Size = New Size(tblFunctions.Width - tblFunctions.Margin.Left - tblFunctions.Margin.Right, (tblFunctions.Height - tblFunctions.Margin.Top - tblFunctions.Margin.Bottom))

            Else
                btnMoveNext.Size = pnlsize
                btnMovePrevouis.Size = pnlsize
                btnMovePrevouis.Top = btnMoveNext.Height
                btnMovePrevouis.Left = 0
            End If

        Else
            Dim pnlsize As Size = New Size((tblFunctions.Width - tblFunctions.Margin.Left - tblFunctions.Margin.Right - 1) / 2, tblFunctions.Height - tblFunctions.Margin.Top - tblFunctions.Margin.Bottom)
            If m_UseOneScrollButton = True Then
                btnMoveNext.Size = New Size(tblFunctions.Width - tblFunctions.Margin.Left - tblFunctions.Margin.Right - 1, tblFunctions.Height - tblFunctions.Margin.Top - tblFunctions.Margin.Bottom)

            Else
                btnMoveNext.Size = pnlsize
                btnMovePrevouis.Size = pnlsize
                btnMovePrevouis.Left = btnMoveNext.Width
                btnMovePrevouis.Top = 0
            End If
        End If
        ' Runs after resizing so the icon bracket follows the new button size.
        SetButtonImage()
    End Sub
End Class
