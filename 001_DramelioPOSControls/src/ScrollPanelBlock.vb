Imports Dramelio.Controls
Imports Dramelio.POS.UI

''' <summary>
''' Hosts a ScrollPanel (pnl) next to a strip of arrow buttons (tblAll). The strip is docked right
''' when the panel runs horizontally and bottom when it runs vertically. Most members pass straight
''' through to pnl. The block's own work is to keep the strip's layout and visibility in step with
''' orientation, size and pnl's children.
''' </summary>
Public Class ScrollPanelBlock
    Inherits GradiantUserControl
    Public Sub New()
        InitializeComponent()
        pnl.BackColor = Drawing.Color.Transparent
        btnMoveRight.Image = My.Resources.MDIArrowRight
        btnMoveBottom.Image = My.Resources.MDIArrowDown
        ' This runs the ValidateButtons, ValidatePanel, ValidateScrollButtonVisiblity chain once,
        ' so the first layout matches the default orientation before any property is set.
        ValidateButtons()
    End Sub
    <ComponentModel.DefaultValue(False)> _
    Public Property IsVertical() As Boolean
        Get
            Return pnl.IsVertical
        End Get
        Set(ByVal value As Boolean)
            pnl.IsVertical = value
            ' A change of orientation has to rebuild the arrow columns, dock side and panel
            ' constraints for the new axis.
            ValidateButtons()
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(Dramelio.Controls.ScrollPanelControlType), "0")> _
    Public Property ControlsType() As Dramelio.Controls.ScrollPanelControlType
        Get
            Return pnl.ControlsType
        End Get
        Set(ByVal value As Dramelio.Controls.ScrollPanelControlType)
            pnl.ControlsType = value
        End Set
    End Property
    Dim m_ShowArrows As Boolean = True
    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowArrows() As Boolean
        Get
            Return m_ShowArrows
        End Get
        Set(ByVal value As Boolean)
            ' ShowArrows shows or hides the whole tblFunctions strip.
            ' ValidateScrollButtonVisiblity overwrites it on every resize, child add or child
            ' remove, so a caller's value holds only until the next such event.
            m_ShowArrows = value
            If value = True Then
            End If
            tblFunctions.Visible = value
        End Set
    End Property


    Public Sub AddControl(ByVal ctl As Control)
        pnl.AddControl(ctl)
    End Sub
    Public Sub RemoveBtn(ByVal ctl As Control)
        pnl.RemoveBtn(ctl)
    End Sub
    ''' <summary>
    ''' This compares the block's extent with pnl's along the scroll axis. For example, horizontal
    ''' with Width 400 and pnl.Width 520 gives True. Equal sizes give False.
    ''' </summary>
    Friend ReadOnly Property RequiredScrollbutton() As Boolean
        Get
            If IsVertical = False Then
                If Me.Width < pnl.Width Then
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

    Public Sub RemoveBtn(ByVal index As Integer)
        pnl.RemoveBtn(index)
    End Sub
    Public ReadOnly Property MyControls() As Control.ControlCollection
        Get
            Return pnl.Controls
        End Get
    End Property
    Public Sub ClearControls()
        pnl.Controls.Clear()
    End Sub
    <System.ComponentModel.Browsable(False)> _
    Public ReadOnly Property ControlsPanel() As ScrollPanel
        Get
            Return pnl
        End Get
    End Property
    ''' <summary>
    ''' The unused arrow's column is collapsed to width 0 and the used one gets 100. Each column is
    ''' found with GetColumn instead of a fixed index, so this follows wherever the buttons sit in
    ''' tblFunctions. tempindex is only scratch storage shared by these lookups.
    ''' </summary>
    Private Sub ValidateButtons()
        If Not IsVertical Then
            tempindex = tblFunctions.GetColumn(btnMoveBottom)
            tblFunctions.ColumnStyles(tempindex).Width = 0
            tempindex = tblFunctions.GetColumn(btnMoveRight)
            tblFunctions.ColumnStyles(tempindex).Width = 100
            tblAll.Dock = DockStyle.Right
            btnMoveBottom.Visible = False
            btnMoveRight.Visible = True
        Else
            tempindex = tblFunctions.GetColumn(btnMoveRight)
            tblFunctions.ColumnStyles(tempindex).Width = 0
            tempindex = tblFunctions.GetColumn(btnMoveBottom)
            tblFunctions.ColumnStyles(tempindex).Width = 100
            tblAll.Dock = DockStyle.Bottom
            btnMoveBottom.Visible = True
            btnMoveRight.Visible = False
        End If
        ValidatePanel()
    End Sub
    Dim tempindex As Integer
    ''' <summary>
    ''' The strip is fixed at 30 across its dock side. pnl gets equal minimum and maximum sizes on
    ''' the cross axis, and 0 on the scroll axis means no limit there. pnl therefore matches the
    ''' block across the axis but can grow along it, which is what RequiredScrollbutton measures.
    ''' Example: vertical with Me.Width 250 gives pnl min and max (250, 0) and width 250, and its
    ''' height is kept.
    ''' </summary>
    Private Sub ValidatePanel()
        If IsVertical Then
            tblAll.Height = 30
            pnl.MaximumSize = New Size(Me.Width, 0)
            pnl.MinimumSize = New Size(Me.Width, 0)
            pnl.Size = New Size(Me.Width, pnl.Height)
        Else
            tblAll.Width = 30
            pnl.MaximumSize = New Size(0, Me.Height)
            pnl.MinimumSize = New Size(0, Me.Height)
            pnl.Size = New Size(pnl.Size.Width, Me.Height)
        End If
        ' This has to come after the sizing above because it compares the new sizes.
        ValidateScrollButtonVisiblity()
    End Sub
    Public ReadOnly Property MoveRightButton() As UI.POSButton
        Get
            Return btnMoveRight
        End Get
    End Property

    Public ReadOnly Property MoveButtomButton() As UI.POSButton
        Get
            Return btnMoveBottom
        End Get
    End Property

    Private Sub btnMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveRight.Click
        pnl.MoveRight()
    End Sub

    Private Sub btnMoveBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveBottom.Click
        pnl.MoveBottom()
    End Sub

    ''' <summary>
    ''' This hides the base method so that both the block and pnl suspend. It should be paired with
    ''' one of this class's ResumeLayout overloads so pnl resumes too.
    ''' </summary>
    Public Overloads Sub SuspendLayout()
        MyBase.SuspendLayout()
        pnl.SuspendLayout()
    End Sub
    Public Overloads Sub ResumeLayout()
        ' The parameterless form passes False, so neither control is forced to lay out
        ' immediately.
        ResumeLayout(False)
    End Sub
    <System.ComponentModel.DefaultValue(GetType(Size), "")> _
    Public Shadows Property ButtonSize() As Size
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
    <System.ComponentModel.DefaultValue(False)> _
    Public Property MoveByPage() As Boolean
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
    ''' pnl's locked cross-axis size is taken from Me.Width or Me.Height, so it has to be reapplied
    ''' whenever the block resizes.
    ''' </summary>
    Private Sub ScrollPanelBlock_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ValidatePanel()
    End Sub

    Private Sub ScrollPanelBlock_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Me.Scroll
    End Sub

    Private Sub ValidateScrollButtonVisiblity()
        ShowArrows = RequiredScrollbutton
    End Sub
    ''' <summary>
    ''' Adding or removing a child can change pnl's extent, so the need for arrows is checked again.
    ''' </summary>
    Private Sub pnl_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles pnl.ControlAdded
        ValidateScrollButtonVisiblity()
    End Sub

    Private Sub pnl_ControlRemoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles pnl.ControlRemoved
        ValidateScrollButtonVisiblity()
    End Sub

    Private Sub pnl_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnl.Scroll

    End Sub
End Class
