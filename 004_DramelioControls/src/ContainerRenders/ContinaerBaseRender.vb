' Shared base for container renderers: it receives the container's size, visibility and mouse
' events, binds to the first control that calls it, tracks hover state and repaints. Binding also
' hooks BackColorChanged so the control's back colour becomes the first gradient stop of its
' parameters' normal theme. Each event pushes the theme's text colour onto the control, and
' subclasses supply the painting and ToString.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel

Namespace ContainerRenders
Public MustInherit Class ContinaerBaseRender
    Implements IGContainerRender

    Protected currentControl As Windows.Forms.Control
    Protected crGCtl As IGContainerControl

    Protected m_status As Dramelio.Controls.MouseStatusType

    Protected Sub SetCrColorTheme()
        ' An Empty theme colour means no text colour is set, and an equal colour is skipped so the
        ' control is not assigned the same value again.
        If Me.parms.Colors.ForeColor <> Color.Empty AndAlso Me.currentControl.ForeColor <> Me.parms.Colors.ForeColor Then
            Me.currentControl.ForeColor = Me.parms.Colors.ForeColor

        End If
    End Sub

    ''' <summary>
    ''' Binds on the first call only, so one renderer instance serves one control and a later,
    ''' different sender is ignored; the cast throws if the sender does not implement
    ''' IGContainerControl.
    ''' </summary>
    Protected Sub ValidateBaseControl(sender As Control)
        If Me.currentControl Is Nothing Or Me.crGCtl Is Nothing Then
            Me.currentControl = sender
            Me.crGCtl = CType(sender, IGContainerControl)
            AddHandler Me.currentControl.BackColorChanged, AddressOf BK_change
        End If
        Me.SetCrColorTheme()
    End Sub

    ''' <summary>
    ''' Copies BackColors with only the first entry replaced, so stops {A, B, C} become {new, B, C};
    ''' with no array yet the result is just {new}.
    ''' </summary>
    Private Sub BK_change(sender As Object, e As EventArgs)
        If Me.crGCtl.Parameters.Colors.BackColors IsNot Nothing Then
            Dim rt As New ArrayList
            For Each bkcolor As Color In Me.crGCtl.Parameters.Colors.BackColors
                rt.Add(bkcolor)
            Next
            ' The BackColors setter stores an empty list as Nothing, so there is a first colour.
            rt(0) = Me.currentControl.BackColor
            Me.crGCtl.Parameters.Colors.BackColors = rt.ToArray(GetType(Color))
        Else
            Me.crGCtl.Parameters.Colors.BackColors = New Color() {Me.currentControl.BackColor}
        End If
    End Sub

    Private Sub ValidateTheme()

    End Sub

    Public MustOverride Overrides Function ToString() As String Implements IGContainerRender.ToString

    Public Sub OnSizeChanged(sender As Control, e As EventArgs) Implements IGContainerRender.OnSizeChanged
        Me.ValidateBaseControl(sender)
        Me.currentControl.Refresh()
    End Sub

    Public MustOverride Sub OnPaint(sender As Control, e As PaintEventArgs) Implements IGContainerRender.OnPaint

    Public MustOverride Sub OnPaintBackground(sender As Control, e As PaintEventArgs) Implements IGContainerRender.OnPaintBackground

    Public MustOverride Sub DrawBackground(sender As Control, e As PaintEventArgs) Implements IGContainerRender.DrawBackground

    Public MustOverride Sub DrawBorder(sender As Control, e As PaintEventArgs) Implements IGContainerRender.DrawBorder
    Public Sub OnVisibleChanged(sender As Control, e As EventArgs) Implements IGContainerRender.OnVisibleChanged
        Me.ValidateBaseControl(sender)
        If Me.currentControl.Visible Then
            Me.currentControl.Refresh()
        End If
    End Sub
    Protected ReadOnly Property parms() As ContainerParameters
        Get
            Return Me.crGCtl.Parameters
        End Get
    End Property
    Public Sub OnMouseEnter(sender As Control, e As EventArgs) Implements IGContainerRender.OnMouseEnter
        ' The status is set before the refresh so the subclass's OnPaint sees Hover during this
        ' repaint.
        Me.m_status = MouseStatusType.Hover

        Me.ValidateBaseControl(sender)
        Me.currentControl.Refresh()
    End Sub

    Public Sub OnMouseLeave(sender As Control, e As EventArgs) Implements IGContainerRender.OnMouseLeave
        Me.m_status = MouseStatusType.Up

        Me.ValidateBaseControl(sender)
        Me.currentControl.Refresh()
    End Sub
End Class
End Namespace
