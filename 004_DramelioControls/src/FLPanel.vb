' Lays out child controls in a flow and can size them to share the panel's space. Add, resize,
' visibility and flow-direction events all lead into ValidAutoDock. It first calls
' getVisbileControlsCount to refresh a count and margin totals kept in shared fields. It then
' clears each child's docking and, in Fill mode, gives each child an equal slice along the flow
' axis and the full cross size. With AutoFlowByDock on, docking the panel to an edge picks a flow
' direction, and that change re-lays out every child.
Imports System.ComponentModel
Imports System.Windows.Forms.Layout
Public Class FLPanel
    Inherits FlowLayoutPanel
    Private m_AutoFlowByDock As Boolean
    Private m_AutoDock As Boolean
    ''' <summary>
    ''' The designer default is None through DefaultValue(0), which matches the constructor.
    ''' Changing this mode or either flag does not re-lay out the children by itself; the change
    ''' takes effect on the next add, resize, visibility or flow change.
    ''' </summary>
    Private m_AutoSizeChildrenMode As FLPanelAutoSizeMode
    Public Enum FLPanelAutoSizeMode
        None
        Fill
        AutoSize
    End Enum
    Public Delegate Sub FlowDirectionChangedEventHandler( _
        ByVal sender As Object, _
        ByVal e As EventArgs)
    ''' <summary>
    ''' Raised only by the shadowing FlowDirection setter, with Nothing as the event data, and
    ''' handled below to re-lay out all children.
    ''' </summary>
    Public Event FlowDirectionChanged As FlowDirectionChangedEventHandler
    Public Sub New()
        m_AutoDock = True
        m_AutoSizeChildrenMode = FLPanelAutoSizeMode.None
    End Sub
    ''' <summary>
    ''' Shadows rather than overrides, so a set made through a FlowLayoutPanel-typed reference
    ''' bypasses this setter and raises no FlowDirectionChanged. Setting the current value again
    ''' raises nothing.
    ''' </summary>
    <DefaultValue(GetType(FlowDirection), "0")> _
    Public Shadows Property FlowDirection() As FlowDirection
        Get
            Return MyBase.FlowDirection
        End Get
        Set(ByVal value As FlowDirection)
            If value <> MyBase.FlowDirection Then
                MyBase.FlowDirection = value
                RaiseEvent FlowDirectionChanged(Me, Nothing)
            End If
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property AutoFlowByDock() As Boolean
        Get
            Return m_AutoFlowByDock
        End Get
        Set(ByVal value As Boolean)
            m_AutoFlowByDock = value
        End Set
    End Property
    <DefaultValue(True)> _
    Public Property AutoDock() As Boolean
        Get
            Return m_AutoDock
        End Get
        Set(ByVal value As Boolean)
            m_AutoDock = value
        End Set
    End Property
    <DefaultValue(0)> _
    Public Property AutoSizeChildrenMode() As FLPanelAutoSizeMode
        Get
            Return m_AutoSizeChildrenMode
        End Get
        Set(ByVal value As FLPanelAutoSizeMode)
            m_AutoSizeChildrenMode = value
        End Set
    End Property
    ''' <summary>
    ''' Runs the per-child layout for each control currently in Controls, in collection order.
    ''' </summary>
    Private Sub ValidAutoDock()
        For Each ctl As Control In Controls
            ValidAutoDock(ctl)
        Next
    End Sub
    ''' <summary>
    ''' Scratch results of getVisbileControlsCount: the count, and the total horizontal and vertical
    ''' padding plus child margins. ValidAutoDock reads them right after calling it, so they only
    ''' hold valid values in that sequence.
    ''' </summary>
    Private cntcount As Integer
    Private crExWidth As Integer
    Private crExHeight As Integer
    ''' <summary>
    ''' Recomputes the totals from zero on each call. It starts from the panel's own padding and
    ''' adds each child's left and right margins, or top and bottom margins, counting every entry in
    ''' Controls.
    ''' </summary>
    Private Function getVisbileControlsCount() As Integer

        Try
            Dim cnt As Integer = 0
            cntcount = 0
            crExWidth = 0
            crExHeight = 0
            crExWidth = crExWidth + Padding.Left + Padding.Right
            crExHeight = crExHeight + Padding.Top + Padding.Bottom
            For Each ctl As Control In Controls
                If ctl.Visible Then
                End If
                cnt += 1
                crExWidth = crExWidth + ctl.Margin.Right + ctl.Margin.Left
                crExHeight = crExHeight + ctl.Margin.Top + ctl.Margin.Bottom
            Next
            Return cnt
        Catch ex As Exception

        End Try
    End Function

    Private Sub ValidAutoDock(ByVal Ctl As System.Windows.Forms.Control)
        Try
            If Not m_AutoDock Then
                Exit Sub
            End If


            ' Fill turns the child's AutoSize off so the explicit sizes set below stick. AutoSize
            ' mode turns it on and leaves sizing to the child. The property is set through late
            ' binding, and any failure is swallowed so the layout still goes ahead.
            If m_AutoSizeChildrenMode <> FLPanelAutoSizeMode.None Then
                Try
                    Dim c As Object = Ctl
                    If m_AutoSizeChildrenMode = FLPanelAutoSizeMode.AutoSize Then
                        c.autosize = True
                    Else
                        c.autosize = False
                    End If
                Catch ex As Exception
                End Try
            End If

            ' Must run before the space calculation, because it refreshes crExWidth and
            ' crExHeight. On ControlAdded the new child is already in Controls, so it is counted.
            cntcount = getVisbileControlsCount()

            ' H holds the usable width and W the usable height left after padding and margins.
            Dim H = Me.Width - crExWidth
            Dim W = Me.Height - crExHeight

            ' Gives the share per child, rounded to Integer. Example: width 300, padding 5 on each
            ' side, and three children with margin 3 on each side give crExWidth 10 + 18 = 28 and
            ' H 272; 272 / 3 ≈ 90.67, which rounds to 91. IIf evaluates both branches, but / on
            ' Integers is floating-point, so a zero count does not throw; it falls back to 10.
            Dim AutoFill As Integer = IIf(cntcount > 0, H / cntcount, 10)
            Dim AutoFillV As Integer = IIf(cntcount > 0, W / cntcount, 10)
            ' Clears any docking on the child in every mode, whether or not Fill sizing follows.
            Ctl.Dock = DockStyle.None
            Select Case FlowDirection
                ' Horizontal flows give each child the width share and the full panel height. The
                ' vertical flows below give the height share and the full panel width. Only Fill
                ' mode changes any size.
                Case System.Windows.Forms.FlowDirection.LeftToRight
                    If m_AutoSizeChildrenMode = FLPanelAutoSizeMode.Fill Then
                        Ctl.Width = AutoFill
                        Ctl.Height = Me.Height
                    End If
                Case System.Windows.Forms.FlowDirection.TopDown
                    If m_AutoSizeChildrenMode = FLPanelAutoSizeMode.Fill Then
                        Ctl.Height = AutoFillV
                        Ctl.Width = Me.Width
                    End If

                Case System.Windows.Forms.FlowDirection.RightToLeft
                    If m_AutoSizeChildrenMode = FLPanelAutoSizeMode.Fill Then
                        Ctl.Width = AutoFill
                        Ctl.Height = Me.Height
                    End If

                Case System.Windows.Forms.FlowDirection.BottomUp
                    If m_AutoSizeChildrenMode = FLPanelAutoSizeMode.Fill Then
                        Ctl.Height = AutoFillV
                        Ctl.Width = Me.Width
                    End If
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Lays out only the newly added child, so the existing children keep their old share until the
    ''' next resize, visibility or flow change.
    ''' </summary>
    Private Sub FLPanel_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlAdded
        ValidAutoDock(e.Control)
    End Sub
    Private Sub FLPanel_ControlRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Me.ControlRemoved
        ' A removed control leaves with no docking, and the remaining children are not resized
        ' here.
        e.Control.Dock = DockStyle.None
    End Sub
    ''' <summary>
    ''' Only edge docks map to a direction: Top to LeftToRight, Bottom to RightToLeft, Right to
    ''' BottomUp and Left to TopDown. Fill and None exit without touching the size. A real change of
    ''' direction raises FlowDirectionChanged, which re-lays out the children before the panel is
    ''' resized to its preferred size for a zero proposal.
    ''' </summary>
    Private Sub FLPanel_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.DockChanged
        If AutoFlowByDock Then
            Select Case Me.Dock
                Case DockStyle.Top
                    FlowDirection = Windows.Forms.FlowDirection.LeftToRight
                Case DockStyle.Bottom
                    FlowDirection = Windows.Forms.FlowDirection.RightToLeft
                Case DockStyle.Right
                    FlowDirection = Windows.Forms.FlowDirection.BottomUp
                Case DockStyle.Left
                    FlowDirection = Windows.Forms.FlowDirection.TopDown
                Case Else
                    Exit Sub
            End Select
            Me.Size = GetPreferredSize(New Size(0, 0))
        End If
    End Sub
    Private Sub FLPanel_FlowDirectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FlowDirectionChanged
        ValidAutoDock()
    End Sub

    Private Sub FLPanel_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated

    End Sub

    ''' <summary>
    ''' Each resize recomputes the shares and applies them to all children; showing or hiding the
    ''' panel below does the same.
    ''' </summary>
    Private Sub FLPanel_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ValidAutoDock()
    End Sub
    Private Sub FLPanel_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ValidAutoDock()
    End Sub
End Class
