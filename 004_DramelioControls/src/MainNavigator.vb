Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing.Design

<System.CLSCompliant(True)> _
Public Class MainNavigator
    Inherits SplitContainer
    Private mCollapse As Boolean = False
    Private mOnlyOneElapsed As Boolean
    Private mHeight As Integer = 0

    ''# Method (Sub) to redraw all Subnavigators.
    Friend Sub RedrawAll()
        Dim chd As Control
        For Each chd In Panel2.Controls
            If TypeOf chd Is SubNavigator Then
                ' Update paints invalidated areas at once. ResizeControl calls this after every
                ' animation step, because its loop never lets queued paint messages run.
                CType(chd, SubNavigator).Update()
            End If
        Next
    End Sub


    ''# Constructor of control
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Panel1.Controls.Add(HeaderPanel)
        HeaderPanel.Controls.Add(LblCol)
        HeaderPanel.Controls.Add(lblElp)
        lblElp.BringToFront()
        LblCol.BringToFront()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        AddHandler Title.Click, AddressOf Me.Header_Click
        AddHandler LblCol.Click, AddressOf Me.Header_Click
        AddHandler lblElp.Click, AddressOf Me.Header_Click
        AddHandler Panel2.ControlAdded, AddressOf Me_ControlAdded
    End Sub
    ''# Control added event to attach a child Subnavigator to this control
    Private Sub MainNavigator_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        If TypeOf (e.Control) Is SubNavigator Then
            CType(e.Control, SubNavigator).Parent = Me
        End If
    End Sub
    ''# Call back function for collapsing all child Subnavigators
    Public Sub ChildCollapse(ByVal eState As SubNavigator.EventState, ByVal sender As SubNavigator)
        Dim chd As Control
        ' This only acts in exclusive mode. With OnlyOneElapsed off, sub-panels open and close
        ' independently.
        If Not OnlyOneElapsed Then Exit Sub
        ' Openning is raised before the opening sub-panel grows, so its siblings fold first. Their
        ' own Closing and Closed events come back here and stop at this check, so there is no
        ' recursion.
        If eState <> SubNavigator.EventState.Openning Then Exit Sub
        For Each chd In Panel2.Controls
            If TypeOf chd Is SubNavigator Then
                ' The sender is skipped so it can finish opening. Collapse = False folds each
                ' sibling down to its header.
                If Not chd Is sender Then CType(chd, SubNavigator).Collapse = False
            End If
        Next
    End Sub
    ''# Property of Caption
    Public Property Caption() As String
        Get
            Return Title.Text
        End Get
        Set(ByVal value As String)
            Title.Text = value
        End Set
    End Property
    ''# Property of this control to declare only one child navigator is allowed to be 
    ''# elapsed at a time
    Public Property OnlyOneElapsed() As Boolean
        Get
            Return mOnlyOneElapsed
        End Get
        Set(ByVal value As Boolean)
            mOnlyOneElapsed = value
        End Set
    End Property
    ''# Property that keeps the collapse state of this control
    Public Property Collapse() As Boolean
        Get
            Return mCollapse
        End Get
        Set(ByVal value As Boolean)
            mCollapse = value
        End Set
    End Property
    ''#####################################################################################
    ''############################### Private Function ###################################

    ''# Move event to cancel default mouse drag
    Private Sub MainNavigator_SplitterMoving(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterCancelEventArgs) Handles Me.SplitterMoving
        ' Dragging the splitter is always cancelled, so the heading keeps its 25 pixel
        ' SplitterDistance.
        e.Cancel = True

    End Sub
    ''# Click Call back function for caption to collapse or expand the child subnavigator
    Private Sub Header_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HeaderPanel.Click
        Collapse = Not Collapse
    End Sub
    ''# Control added event to insert child navigator
    Private Sub Me_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs)
        ' Panel2 accepts only SubNavigator. Anything else is removed again and a modal message box
        ' is shown.
        If Not TypeOf e.Control Is SubNavigator Then
            Panel2.Controls.Remove(e.Control)
            MsgBox("Cannot add this control , only SubNavigator control allowed", MsgBoxStyle.Critical)
        Else
            ' Setting Parent through the SubNavigator property also subscribes ChildCollapse to
            ' its State event.
            If Not CType(e.Control, SubNavigator).Parent Is Me Then
                CType(e.Control, SubNavigator).Parent = Me
            End If
        End If
    End Sub
End Class
