' Paints a Panel either through a pluggable container renderer or, when the renderer is the
' default one, with its own two-colour linear gradient. The paint, size, mouse and background
' overrides first check the Render property: any renderer other than DefaultContainerRenderer
' receives the event, and for painting it replaces the gradient entirely. The Render and
' Parameters getters create their objects on first read. Gradient mode starts on here, and the
' colour setters switch it off while both colours are equal.
Imports System.ComponentModel
Imports Dramelio.Controls.ContainerRenders

Public Class GradiantPanel
    Inherits Panel
    Implements IGContainerControl

    Private m_render As IGContainerRender

  
    <Category("Appearance")> _
    <TypeConverter(GetType(ContainerRenders.ContainerRenderConverter))> _
    Public Property Render() As IGContainerRender Implements IGContainerControl.Render
        Get
            ' Checked on every read, so assigning Nothing makes the next read fall back to the
            ' first entry of the default renderer collection.
            If m_render Is Nothing Then
                m_render = ContainerRenders.ContainerRenderCollection.GetDefault()(0)
            End If
            Return m_render
        End Get
        Set(ByVal value As IGContainerRender)
            m_render = value
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Dim bRect As Rectangle
        Try


            ' A custom renderer owns painting completely, and the gradient code and base painting
            ' below are skipped.
            If TypeOf Render IsNot DefaultContainerRenderer Then
                Render.OnPaint(Me, e)
                Return
            End If


            Me.SuspendLayout()
            If DoubleBuffered = False Then DoubleBuffered = True
            If IsGradiant Then
                bRect = e.ClipRectangle
                ' An empty clip region leaves nothing to fill, so no brush is built; leaving
                ' through Exit Sub still runs the Finally block.
                If bRect.Width = 0 OrElse bRect.Height = 0 Then Exit Sub
                e.Graphics.Flush()
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
                Using gradBrush As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Me.Color1, Me.Color2, Me.GradStyle)
                    e.Graphics.FillRectangle(gradBrush, e.ClipRectangle)
                End Using
                ' Base painting runs after the fill, so Paint event handlers draw on top of the
                ' gradient.
                MyBase.OnPaint(e)
            Else
                MyBase.OnPaint(e)
            End If
        Catch ex As Exception
        Finally
            Me.ResumeLayout()
        End Try

    End Sub


#Region " Members "

    ''' <summary>
    ''' True here, so a new panel draws the gradient unless both colours match.
    ''' </summary>
    Private m_IsGradiant As Boolean = True
    Private m_Color1 As Color = Color.SlateGray
    Private m_Color2 As Color = Color.SlateBlue
    ''' <summary>
    ''' Never initialised, so it starts at the enum's zero value, LinearGradientMode.Horizontal.
    ''' </summary>
    Private m_GradStyle As System.Drawing.Drawing2D.LinearGradientMode
    Private m_SuspendGrad As Boolean = False


#End Region

#Region " Properties "


    Public Property IsGradiant() As Boolean
        Get
            If m_SuspendGrad Then
                Return False
            Else
                Return m_IsGradiant
            End If

        End Get
        Set(ByVal value As Boolean)
            m_IsGradiant = value
        End Set
    End Property

    Public Property Color1() As Color
        Get
            Return m_Color1
        End Get
        Set(ByVal value As Color)
            m_Color1 = value
            If m_Color1 = m_Color2 Then
                m_SuspendGrad = True
            Else
                m_SuspendGrad = False
            End If
            Refresh()
        End Set
    End Property

    Public Property Color2() As Color
        Get
            Return m_Color2
        End Get
        Set(ByVal value As Color)
            m_Color2 = value
            If m_Color1 = m_Color2 Then
                m_SuspendGrad = True
            Else
                m_SuspendGrad = False
            End If
            Refresh()
        End Set
    End Property

    Public Property GradStyle() As Drawing2D.LinearGradientMode
        Get
            Return m_GradStyle
        End Get
        Set(ByVal value As Drawing2D.LinearGradientMode)
            m_GradStyle = value

            Refresh()

        End Set
    End Property

#End Region

#Region " Fading Property "

    Private m_FadeHandler As ContainerParameters

    ''' <summary>
    ''' Content serialization makes the designer write the settings held inside the
    ''' ContainerParameters object, since a read-only property cannot be assigned a new object.
    ''' </summary>
    <Browsable(True)> _
    <Category("Appearance")> _
    <Description("Fade Appeance Settings")> _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Parameters() As ContainerParameters Implements IGContainerControl.Parameters

        Get
            ' Created once with this panel as its owner; FirePaintBackgroundEvent is set back to
            ' True on every read, not only on creation.
            If m_FadeHandler Is Nothing Then
                m_FadeHandler = New ContainerParameters(Me)
            End If
            Me.m_FadeHandler.FirePaintBackgroundEvent = True
            Return m_FadeHandler
        End Get

    End Property


#End Region

#Region " Render Properties "


    <DefaultValue(GetType(Image), Nothing)> _
    Public Property WaterMarkImage() As Image Implements IGContainerControl.WaterMarkImage
        Get
            Return Nothing
        End Get
        Set(ByVal value As Image)
        End Set
    End Property

    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        If TypeOf Render IsNot DefaultContainerRenderer Then
            Render.OnSizeChanged(Me, e)
        End If
    End Sub


    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        If TypeOf Render Is DefaultContainerRenderer Then
            Exit Sub
        End If
        Render.OnMouseEnter(Me, e)
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        If TypeOf Render Is DefaultContainerRenderer Then
            Exit Sub
        End If

        Render.OnMouseLeave(Me, e)
    End Sub

    ''' <summary>
    ''' Base background painting runs first, so a custom renderer draws over the normal back colour.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)
        If TypeOf Render Is DefaultContainerRenderer Then Exit Sub

        Render.OnPaintBackground(Me, e)
    End Sub


    ''' <summary>
    ''' Refresh repaints synchronously, so the gradient is redrawn as soon as the panel is shown or
    ''' hidden or its client area changes.
    ''' </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        MyBase.OnVisibleChanged(e)
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnClientSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnClientSizeChanged(e)
        Me.Refresh()
    End Sub


#End Region

    Public Sub New()
        MyBase.New()

        ' ResizeRedraw invalidates the whole control on resize, so the gradient, sized to
        ' ClientRectangle, is redrawn over the new area instead of only the newly exposed strip.
        SetStyle(ControlStyles.ResizeRedraw, True)
    End Sub

End Class
