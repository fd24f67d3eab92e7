' A user control that wraps a ScrollPanel named pnl and adds a strip of arrow buttons
' (tblFunctions inside tblAll) for moving through it. Nearly every property and method passes
' straight through to pnl. pnl's ItemAdded, ItemClick and SelectionChanged events are raised again
' from this control. Setting IsVertical calls ValidateButtons, which shows one arrow and docks the
' strip, then calls ValidatePanel, which fixes pnl's size across the scrolling direction.
' SizeChanged reruns ValidatePanel so that fixed size follows the control as it resizes.
Imports Dramelio.POS.UI

Public Class SelectorV2Block
    Inherits Dramelio.Controls.GradiantUserControl

    Public Event ItemClick(ByVal sender As Object, ByVal ItemID As Integer)
    Public Event SelectionChanged(ByVal sender As Object, ItemID As Integer)
    Public Event ItemAdded(ByVal sender As Object, ByVal ItemID As Integer)
    ''' <summary>
    ''' Backs ShowArrows and starts True to match its DefaultValue. Changing it only shows or hides
    ''' tblFunctions and never touches the layout.
    ''' </summary>
    Private m_ShowArrows As Boolean = True

    Public Sub New()
        InitializeComponent()
        Me.pnl.BackColor = Color.Transparent
        btnMoveRight.Image = My.Resources.MDIArrowRight
        btnMoveBottom.Image = My.Resources.MDIArrowDown
        ' Run at construction so the arrow strip and pnl's fixed size match pnl's orientation
        ' before any property is set.
        ValidateButtons()
    End Sub


    ''' <summary>
    ''' Scratch value for column lookups in ValidateButtons. It carries nothing between calls.
    ''' </summary>
    Private tempindex As Integer
    <System.ComponentModel.DefaultValueAttribute(False)> _
    Public Property IsVertical As Boolean
        Get
            Return pnl.IsVertical
        End Get
        Set(ByVal value As Boolean)
            pnl.IsVertical = value
            ValidateButtons()
        End Set
    End Property

    <System.ComponentModel.DefaultValueAttribute(GetType(Dramelio.Controls.ScrollPanelControlType), "0")> _
  Public Property ControlsType As Dramelio.Controls.ScrollPanelControlType
        Get
            Return pnl.ControlsType
        End Get
        Set(ByVal value As Dramelio.Controls.ScrollPanelControlType)
            pnl.ControlsType = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
     Public Property ShowArrows As Boolean
        Get
            Return m_ShowArrows
        End Get
        Set(ByVal value As Boolean)
            m_ShowArrows = value
            tblFunctions.Visible = value
        End Set
    End Property

    Public Sub AddControl(ByVal ctl As Control)
        pnl.AddControl(ctl)
    End Sub

    Public Sub RemoveBtn(ByVal ctl As Control)
        pnl.RemoveBtn(ctl)
    End Sub

    Public Sub RemoveBtn(ByVal index As Integer)
        pnl.RemoveBtn(index)
    End Sub

    ''' <summary>
    ''' Returns pnl's own collection, so adding or removing through it changes the panel directly.
    ''' </summary>
    Public ReadOnly Property MyControls As System.Windows.Forms.Control.ControlCollection
        Get
            Return pnl.Controls
        End Get
    End Property

    Public Sub ClearControls()
        ' Clears pnl.Controls directly instead of calling pnl.RemoveBtn for each control.
        pnl.Controls.Clear()
    End Sub

    <System.ComponentModel.BrowsableAttribute(False)> _
    Public ReadOnly Property ControlsPanel As ScrollPanel
        Get
            Return pnl
        End Get
    End Property
    ''' <summary>
    ''' Collapses the unused arrow's column to width 0 and gives the other column 100, so only one
    ''' arrow fills the strip. Horizontal mode docks the strip on the right with the right arrow.
    ''' Vertical mode docks it at the bottom with the down arrow. ValidatePanel runs last because
    ''' changing the dock changes the space around pnl.
    ''' </summary>
    Private Sub ValidateButtons()
        If IsVertical = False Then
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

    Private Sub ValidatePanel()

        ' Only the left or top padding and margin are subtracted. For example, Width 300,
        ' Padding.Left 5 and Margin.Left 3 give w = 292.
        Dim w As Integer = Me.Width - Me.Padding.Left - Me.Margin.Left
        Dim h As Integer = Me.Height - Me.Padding.Top - Me.Margin.Top
        If IsVertical = True Then
            tblAll.Height = 30
            ' Equal minimum and maximum widths fix pnl's width to w. A height of 0 in both sizes
            ' leaves the height unconstrained, so the panel can grow downward.
            pnl.MaximumSize = New Size(w, 0)
            pnl.MinimumSize = New Size(w, 0)
            pnl.Size = New Size(w, pnl.Height)


        Else
            ' Mirror of the vertical case: the strip is 30 wide and pnl's height is fixed to h
            ' while its width stays free.
            tblAll.Width = 30
            pnl.MaximumSize = New Size(0, h)
            pnl.MinimumSize = New Size(0, h)
            pnl.Size = New Size(pnl.Size.Width, h)


        End If
    End Sub
    Public ReadOnly Property AllButton As POSRadioButton
        Get
            Return Me.pnl.AllButton
        End Get
    End Property

    Public Property Caption As String
        Get
            Return pnl.Caption
        End Get
        Set(ByVal value As String)
            pnl.Caption = value
        End Set
    End Property

    Public Property SelType As UI.SelectionType
        Get
            Return pnl.SelType
        End Get
        Set(ByVal value As UI.SelectionType)
            pnl.SelType = value
        End Set
    End Property

    Public Function ShowInform(Optional ByVal Modal As Boolean = True) As Windows.Forms.DialogResult
        Return pnl.ShowInform(Modal)
    End Function

    Public Function ShowDialog() As DialogResult
        Return pnl.ShowDialog
    End Function

    Public Property ShowAllButton As Boolean
        Get
            Return pnl.ShowAllButton
        End Get
        Set(ByVal value As Boolean)
            pnl.ShowAllButton = value
        End Set
    End Property

    Public Property Type As UI.SelectionListType
        Get
            Return pnl.Type
        End Get
        Set(ByVal value As UI.SelectionListType)
            pnl.Type = value
        End Set
    End Property

    Public Sub LoadControls()
        pnl.LoadControls()
    End Sub

    Public Property ItemID As Integer
        Get
            Return pnl.ItemID
        End Get
        Set(ByVal value As Integer)
            pnl.ItemID = value
        End Set
    End Property

    Public Function GetSelected() As Integer()
        Return pnl.GetSelected()
    End Function

    Public Sub ClearSelection()
        pnl.ClearSelection()
    End Sub

    Public Sub SelectItem(ByVal ItemID As Integer)
        pnl.SelectItem(ItemID)
    End Sub

    ''' <summary>
    ''' The arrow buttons only forward to pnl. How far each click moves is decided inside pnl.
    ''' </summary>
    Private Sub btnMoveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveRight.Click

        pnl.MoveRight()
    End Sub


    Private Sub btnMoveBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveBottom.Click
        pnl.MoveBottom()
    End Sub

    ''' <summary>
    ''' Overloads with the base signature hides the base method, so calling this through a
    ''' SelectorV2Block reference suspends layout on both the block and pnl.
    ''' </summary>
    Public Overloads Sub SuspendLayout()
        MyBase.SuspendLayout()
        pnl.SuspendLayout()
    End Sub

    Public Overloads Sub ResumeLayout()
        ' Passes False, so neither control performs its pending layout at once.
        ResumeLayout(False)
    End Sub

    <System.ComponentModel.DefaultValueAttribute(GetType(System.Drawing.Size), "")> _
    Public Property ButtonSize As System.Drawing.Size
        Get
            Return pnl.ButtonSize
        End Get
        Set(ByVal value As System.Drawing.Size)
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

    ''' <summary>
    ''' Resumes this control's layout first and then pnl's, using the same flag. Pair it with the
    ''' SuspendLayout above so both controls are resumed.
    ''' </summary>
    Public Overloads Sub ResumeLayout(ByVal performLayout As Boolean)
        MyBase.ResumeLayout(performLayout)
        pnl.ResumeLayout(performLayout)
    End Sub

    ''' <summary>
    ''' ValidatePanel reads the current Width and Height, so each resize must fix pnl's size again
    ''' or it keeps the old value.
    ''' </summary>
    Private Sub ScrollPanelBlock_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ValidatePanel()
    End Sub

    Private Sub ScrollPanelBlock_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Me.Scroll
    End Sub

    Private Sub pnl_ItemAdded(ByVal sender As Object, ByVal ItemID As Integer) Handles pnl.ItemAdded
        ' Passes pnl's sender through unchanged, so subscribers receive the original sender rather
        ' than this block.
        RaiseEvent ItemAdded(sender, ItemID)
    End Sub

    Private Sub pnl_ItemClick(ByVal sender As Object, ByVal ItemID As Integer) Handles pnl.ItemClick
        RaiseEvent ItemClick(sender, ItemID)
    End Sub

    Private Sub pnl_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles pnl.Scroll
    End Sub

    Private Sub pnl_SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer) Handles pnl.SelectionChanged
        RaiseEvent SelectionChanged(sender, ItemID)
    End Sub

End Class
