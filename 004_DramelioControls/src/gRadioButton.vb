Imports System.ComponentModel

''' <summary>
''' Radio button of the "g" family: painted by the selector renderer its RenderType picks, with
''' the checked and unchecked colours of its Parameters. None keeps the RadioButton painting.
''' </summary>
Public Class gRadioButton
    Inherits RadioButton
    Implements IGCheckControl

    Private m_Parameters As CheckedRenderParameters
    Private m_BaseParameters As DefaultRenderParameters
    ''' <summary>
    ''' The link's Render decides how the control paints. While it is Nothing, OnPaint and
    ''' OnPaintBackground fall back to the RadioButton painting.
    ''' </summary>
    Private ReadOnly m_Link As New RenderLink(Me)
    Private m_RenderType As SelectionBoxRenderType
    Private m_Focusable As Boolean = True
    Private m_WaterMarkText As String = ""

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Appearance")> _
    Public ReadOnly Property Parameters() As CheckedRenderParameters Implements IGCheckControl.Parameters
        Get
            ' The instance is created on first access with this control as its owner and is kept
            ' from then on. Designer Content serialization, the renderer and OnCheckedChanged
            ' therefore all work on the same object.
            If m_Parameters Is Nothing Then m_Parameters = New CheckedRenderParameters(Me)
            Return m_Parameters
        End Get
    End Property

    ''' <summary>
    ''' The normal parameters that BaseRender keeps the mouse state in.
    ''' </summary>
    Private ReadOnly Property BaseParameters() As DefaultRenderParameters Implements IGControl.Parameters
        Get
            If m_BaseParameters Is Nothing Then m_BaseParameters = New DefaultRenderParameters(Me)
            Return m_BaseParameters
        End Get
    End Property

    ''' <summary>
    ''' The RenderType setter is the only place in this class that assigns m_Link.Render. Until it
    ''' runs, the link keeps the render it was constructed with.
    ''' </summary>
    <DefaultValue(GetType(SelectionBoxRenderType), "0"), Category("Appearance")> _
    Public Property RenderType() As SelectionBoxRenderType
        Get
            Return m_RenderType
        End Get
        Set(ByVal value As SelectionBoxRenderType)
            m_RenderType = value
            ' The enum value is mapped to a renderer object here. Invalidate then repaints at once
            ' with the new renderer, or with the base painting if the mapping gives Nothing.
            m_Link.Render = RenderCollection.PareseRenderType(value)
            Invalidate()
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property Focusable() As Boolean Implements IGControl.Focusable
        Get
            Return m_Focusable
        End Get
        Set(ByVal value As Boolean)
            m_Focusable = value
            ' The Selectable style follows the flag, so setting Focusable to False stops the
            ' control from taking focus.
            SetStyle(ControlStyles.Selectable, value)
        End Set
    End Property

    <DefaultValue("")> _
    Public Property WaterMarkText() As String Implements IGControl.WaterMarkText
        Get
            Return m_WaterMarkText
        End Get
        Set(ByVal value As String)
            ' The watermark is drawn during painting, so a new text needs a repaint.
            m_WaterMarkText = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' This property and the ones after it only forward to the RadioButton members, so IGControl
    ''' callers read and write the same state as the base control.
    ''' </summary>
    Public Overrides Property TextAlign() As ContentAlignment Implements IGControl.TextAlign
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows is used where the base member cannot be overridden. A call through a RadioButton
    ''' reference still reaches the same base storage, so the two views never differ.
    ''' </summary>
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

    ''' <summary>
    ''' The interface member's spelling is kept and mapped onto UseCompatibleTextRendering.
    ''' </summary>
    Public Shadows Property UseCompatibletextRendering() As Boolean Implements IGControl.UseCompatibletextRendering
        Get
            Return MyBase.UseCompatibleTextRendering
        End Get
        Set(ByVal value As Boolean)
            MyBase.UseCompatibleTextRendering = value
        End Set
    End Property

    ''' <summary>
    ''' InvokePaint is protected, so an outside renderer can only ask this control to raise another
    ''' control's Paint through this method.
    ''' </summary>
    Public Sub InvPaint(ByVal c As Control, ByVal e As PaintEventArgs) Implements IGControl.InvPaint
        InvokePaint(c, e)
    End Sub

    Public Sub InvPaintBack(ByVal c As Control, ByVal e As PaintEventArgs) Implements IGControl.InvPaintBack
        InvokePaintBackground(c, e)
    End Sub

    ''' <summary>
    ''' The cached theme holds the checked state it was built for, so it is cleared on a change.
    ''' </summary>
    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        ' The reset runs before the base raises CheckedChanged, so any handler that repaints
        ' already sees the cleared theme.
        Parameters.RaiseResetEvent()
        MyBase.OnCheckedChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Render is checked on every paint, so a RenderType change takes effect on the next paint
        ' without any other step.
        If m_Link.Render Is Nothing Then MyBase.OnPaint(e) Else m_Link.Render.OnPaint(Me, e)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If m_Link.Render Is Nothing Then MyBase.OnPaintBackground(e) Else m_Link.Render.OnPaintBackground(Me, e)
    End Sub
End Class
