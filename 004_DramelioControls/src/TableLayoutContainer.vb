' Extends TableLayoutPanel so its painting and some events can be taken over by a pluggable
' IGContainerRender. Each override checks whether Render is a DefaultContainerRenderer. If it is
' not, the renderer is called with this control. Paint and background painting run the base first
' and the renderer second, while size and mouse events go to either the renderer or the base.
Imports Dramelio.Controls.ContainerRenders

Public Class TableLayoutContainer
    Inherits TableLayoutPanel
    Implements IGContainerControl

    Private m_render As IGContainerRender
    Private m_SuspendGrad As Boolean = False

    <System.ComponentModel.Category("Appearance")> _
    <System.ComponentModel.TypeConverter(GetType(ContainerRenderConverter))> _
    Public Property Render() As IGContainerRender Implements IGContainerControl.Render
        Get
            If m_render Is Nothing Then
                ' The render is created lazily from the first entry of the default collection, so
                ' Render never returns Nothing to the overrides, which all read it.
                m_render = ContainerRenderCollection.GetDefault().Item(0)
            End If
            Return m_render
        End Get
        Set(ByVal value As IGContainerRender)
            m_render = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            MyBase.OnPaint(e)

            ' The renderer paints after the base, so it draws over whatever the panel drew.
            If Not TypeOf Render Is DefaultContainerRenderer Then
                Render.OnPaint(Me, e)
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private m_FadeHandler As ContainerParameters

    <System.ComponentModel.Category("Appearance")> _
         <System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Content)> _
         <System.ComponentModel.Description("Fade Appeance Settings")> _
         <System.ComponentModel.Browsable(True)> _
    Public ReadOnly Property Parameters() As ContainerParameters Implements IGContainerControl.Parameters
        Get
            ' The parameters object is created lazily and bound to this control.
            ' FirePaintBackgroundEvent is set to True on every read, not only on creation.
            If (m_FadeHandler Is Nothing) Then
                m_FadeHandler = New ContainerParameters(Me)
            End If
            m_FadeHandler.FirePaintBackgroundEvent = True
            Return m_FadeHandler
        End Get
    End Property

    Public Property WaterMarkImage() As Image Implements IGContainerControl.WaterMarkImage
        Get

        End Get
        Set(ByVal value As Image)

        End Set
    End Property

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        ' For a custom renderer the base handler, which raises SizeChanged, is skipped, and the
        ' renderer is left to handle the change.
        If Not TypeOf Render Is DefaultContainerRenderer Then
            Render.OnSizeChanged(Me, e)
        Else
            MyBase.OnSizeChanged(e)
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        ' As with size changes, the base MouseEnter handler runs only for the default renderer.
        If Not TypeOf Render Is DefaultContainerRenderer Then
            Render.OnMouseEnter(Me, e)
        Else
            MyBase.OnMouseEnter(e)
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        ' The base MouseLeave handler likewise runs only when no custom renderer is set.
        If Not TypeOf Render Is DefaultContainerRenderer Then
            Render.OnMouseLeave(Me, e)
        Else
            MyBase.OnMouseLeave(e)
        End If
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        MyBase.OnPaintBackground(e)

        If Not TypeOf Render Is DefaultContainerRenderer Then
            Render.OnPaintBackground(Me, e)
        End If
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        ' Refresh repaints at once, so a renderer's background is redrawn as soon as the control
        ' becomes visible.
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnClientSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnClientSizeChanged(e)
        Me.Refresh()
    End Sub

    Public Sub New()
        MyBase.New()
        ' ResizeRedraw invalidates the whole control on every resize, so renderer output that
        ' depends on size is fully redrawn.
        MyBase.SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub
End Class
