Imports System.ComponentModel

''' <summary>
''' Button of the "g" family: painted by the renderer its RenderType picks (RenderCollection),
''' with the colours of its render Parameters. Without a renderer (None) it paints as a Button.
''' It takes no focus unless Focusable is set, so a click leaves the focus where it was.
''' </summary>
Public Class gButton
    Inherits Button
    Implements IGControl

    ''' <summary>
    ''' Created on the first read of Parameters rather than in the constructor.
    ''' </summary>
    Private m_Parameters As DefaultRenderParameters
    ''' <summary>
    ''' Created with the field, so the event handlers are attached before the constructor body runs.
    ''' Its Render stays Nothing until the RenderType setter runs, so until then OnPaint falls back
    ''' to the Button painting.
    ''' </summary>
    Private ReadOnly m_Link As New RenderLink(Me)
    Private m_RenderType As ButtonRenderType
    Private m_Focusable As Boolean
    Private m_WaterMarkText As String = ""

    Public Sub New()
        MyBase.New()
        ' Without the Selectable style a click does not move the focus to the button. Focusable
        ' turns the style back on.
        SetStyle(ControlStyles.Selectable, False)
        ' Lets BackColor be transparent and buffers painting off-screen before it reaches the
        ' screen.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    ''' <summary>
    ''' Content serialization makes the designer write the properties of this object rather than
    ''' assign a new object to the property.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Appearance")> _
    Public ReadOnly Property Parameters() As DefaultRenderParameters Implements IGControl.Parameters
        Get
            ' Created lazily, so callers never get Nothing and the object is tied to this button.
            If m_Parameters Is Nothing Then m_Parameters = New DefaultRenderParameters(Me)
            Return m_Parameters
        End Get
    End Property

    <DefaultValue(GetType(ButtonRenderType), "0"), Category("Appearance")> _
    Public Property RenderType() As ButtonRenderType
        Get
            Return m_RenderType
        End Get
        Set(ByVal value As ButtonRenderType)
            ' PareseRenderType turns the enum into a renderer. RenderLink reports a NullRenderer
            ' as Nothing, so that choice paints as a plain Button.
            m_RenderType = value
            m_Link.Render = RenderCollection.PareseRenderType(value)
            ' Invalidate repaints at once with the new renderer.
            Invalidate()
        End Set
    End Property

    <DefaultValue(GetType(Bitmap), "")> _
    Public Property Bitmap() As Bitmap

    <DefaultValue(False)> _
    Public Property Focusable() As Boolean Implements IGControl.Focusable
        Get
            Return m_Focusable
        End Get
        Set(ByVal value As Boolean)
            ' Changing the style at runtime turns focus-taking on or off. The field only reports
            ' the value back.
            m_Focusable = value
            SetStyle(ControlStyles.Selectable, value)
        End Set
    End Property

    <DefaultValue("")> _
    Public Property WaterMarkText() As String Implements IGControl.WaterMarkText
        Get
            Return m_WaterMarkText
        End Get
        Set(ByVal value As String)
            m_WaterMarkText = value
            ' Invalidate so the new text shows on the next paint.
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' This member and the ones down to UseCompatibletextRendering only forward to the Button's own
    ''' properties, which lets code holding an IGControl reach them. Shadows lets the
    ''' non-overridable base members be replaced by same-named ones that implement the interface.
    ''' </summary>
    Public Overrides Property TextAlign() As ContentAlignment Implements IGControl.TextAlign
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property

    Public Shadows Property TextImageRelation() As TextImageRelation Implements IGControl.TextImageRelation
        Get
            Return MyBase.TextImageRelation
        End Get
        Set(ByVal value As TextImageRelation)
            MyBase.TextImageRelation = value
        End Set
    End Property

    Public Shadows Property Image() As Image Implements IGControl.Image
        Get
            Return MyBase.Image
        End Get
        Set(ByVal value As Image)
            MyBase.Image = value
        End Set
    End Property

    Public Shadows Property ImageAlign() As ContentAlignment Implements IGControl.ImageAlign
        Get
            Return MyBase.ImageAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.ImageAlign = value
        End Set
    End Property

    Public Overrides Property AutoSize() As Boolean Implements IGControl.AutoSize
        Get
            Return MyBase.AutoSize
        End Get
        Set(ByVal value As Boolean)
            MyBase.AutoSize = value
        End Set
    End Property

    Public Shadows Property UseCompatibletextRendering() As Boolean Implements IGControl.UseCompatibletextRendering
        Get
            Return MyBase.UseCompatibleTextRendering
        End Get
        Set(ByVal value As Boolean)
            MyBase.UseCompatibleTextRendering = value
        End Set
    End Property

    ''' <summary>
    ''' InvokePaint and InvokePaintBackground are protected on Control. These public wrappers let a
    ''' renderer raise the paint of another control c through this button.
    ''' </summary>
    Public Sub InvPaint(ByVal c As Control, ByVal e As PaintEventArgs) Implements IGControl.InvPaint
        InvokePaint(c, e)
    End Sub

    Public Sub InvPaintBack(ByVal c As Control, ByVal e As PaintEventArgs) Implements IGControl.InvPaintBack
        InvokePaintBackground(c, e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' With a renderer set, MyBase.OnPaint is not called, so the button's own Paint event
        ' handlers run only if the renderer raises them.
        If m_Link.Render Is Nothing Then MyBase.OnPaint(e) Else m_Link.Render.OnPaint(Me, e)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' Follows the same rule for the background: the renderer replaces the base painting
        ' instead of adding to it.
        If m_Link.Render Is Nothing Then MyBase.OnPaintBackground(e) Else m_Link.Render.OnPaintBackground(Me, e)
    End Sub
End Class

''' <summary>
''' Joins a control of the "g" family to the renderer its RenderType picks: the control's mouse,
''' text, size and visibility changes go on to it. A NullRenderer (or selDefaultRenderer) counts
''' as none, so the control keeps the painting of its Windows Forms base.
''' </summary>
Friend Class RenderLink
    ''' <summary>
    ''' Stored as set, including a NullRenderer. The getter filters that case out.
    ''' </summary>
    Private m_Render As IPaintRender

    Friend Sub New(ByVal c As Control)
        ' Each handler reads Render again when its event fires, so a renderer set later through
        ' RenderType gets the events without subscribing again. With no renderer the handlers do
        ' nothing. The control c is passed on in place of the sender s.
        AddHandler c.MouseUp, Sub(s, e) If Render IsNot Nothing Then Render.OnMouseUp(c, e)
        AddHandler c.MouseDown, Sub(s, e) If Render IsNot Nothing Then Render.OnMouseDown(c, e)
        AddHandler c.MouseEnter, Sub(s, e) If Render IsNot Nothing Then Render.OnMouseEnter(c, e)
        AddHandler c.MouseLeave, Sub(s, e) If Render IsNot Nothing Then Render.OnMouseLeave(c, e)
        AddHandler c.TextChanged, Sub(s, e) If Render IsNot Nothing Then Render.OnTextChanged(c, e)
        AddHandler c.SizeChanged, Sub(s, e) If Render IsNot Nothing Then Render.OnSizeChanged(c, e)
        AddHandler c.VisibleChanged, Sub(s, e) If Render IsNot Nothing Then Render.OnVisibleChanged(c, e)
    End Sub

    Friend Property Render() As IPaintRender
        Get
            ' A NullRenderer, or any subclass such as selDefaultRenderer, reads back as Nothing.
            ' The controls' paint overrides then fall to their base class, and the handlers above
            ' skip the call.
            If TypeOf m_Render Is NullRenderer Then Return Nothing
            Return m_Render
        End Get
        Set(ByVal value As IPaintRender)
            m_Render = value
        End Set
    End Property
End Class
