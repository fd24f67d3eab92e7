Imports System.ComponentModel

''' <summary>
''' Base of the faded ("GA") buttons: a button painted by its FadeApperance (background, border,
''' image, text and watermark) in the colours of the current mouse state. It takes no focus unless
''' Focusable is set.
''' </summary>
Public Class BaseFadeLabel
    Inherits Button
    Implements IFadeControl

    Private m_FadeApperance As FadedApperance
    ''' <summary>
    ''' Created with the field, before the constructor body runs, so the mouse events are hooked
    ''' from the start. Its Status decides which colours OnPaint uses.
    ''' </summary>
    Private ReadOnly m_MStatus As New FadeMouseStatus(Me)
    Private m_Focusable As Boolean

    Public Event ColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements IFadeControl.ColorsChanged

    Public Sub New()
        MyBase.New()
        ' Not selectable by default, so neither clicks nor Tab move the focus onto it. Focusable
        ' switches this back on.
        SetStyle(ControlStyles.Selectable, False)
        ' Double buffering avoids flicker from the full custom repaint on each mouse state change.
        ' The other style allows transparent BackColor values.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Appearance")> _
    Public ReadOnly Property FadeApperance() As FadedApperance Implements IFadeControl.FadeApperance
        Get
            ' Created on first read and wired once, so the appearance's ColorsChanged reaches this
            ' button's own event, with the button as sender.
            If m_FadeApperance Is Nothing Then
                m_FadeApperance = New FadedApperance(Me)
                AddHandler m_FadeApperance.ColorsChanged, AddressOf Apperance_ColorsChanged
            End If
            Return m_FadeApperance
        End Get
    End Property

    Private Sub Apperance_ColorsChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ColorsChanged(Me, e)
    End Sub

    <DefaultValue(False)> _
    Public Property Focusable() As Boolean
        Get
            Return m_Focusable
        End Get
        Set(ByVal value As Boolean)
            m_Focusable = value
            ' Focusable mirrors the Selectable style, which decides whether the button can take
            ' the focus.
            SetStyle(ControlStyles.Selectable, value)
        End Set
    End Property

    ''' <summary>
    ''' Clicks the button from code whether or not it takes the focus (Button.PerformClick clicks
    ''' only a button that can be selected).
    ''' </summary>
    Public Shadows Sub PerformClick()
        ' A hidden or disabled button ignores the call. Otherwise OnClick raises Click directly.
        If Me.Enabled AndAlso Me.Visible Then OnClick(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Takes the look of another faded button: its fader settings, colours, font, alignment,
    ''' image and Tag. The text stays.
    ''' </summary>
    Public Sub CopyFrom(ByVal Control As BaseFadeLabel) Implements IFadeControl.CopyFrom
        ' Each fader setter invalidates the button, and the colour setters also raise
        ' ColorsChanged, so one copy can raise that event several times.
        FadeApperance.CopyColorsFrom(Control.FadeApperance)
        BackColor = Control.BackColor
        ForeColor = Control.ForeColor
        Font = Control.Font
        ' Image and Tag refer to the same objects as the source's; no copy is made.
        Image = Control.Image
        ImageAlign = Control.ImageAlign
        TextAlign = Control.TextAlign
        TextImageRelation = Control.TextImageRelation
        Tag = Control.Tag
    End Sub

    Public Function Clone() As Object Implements ICloneable.Clone
        ' Creates an instance of the runtime type, so cloning a GAButton yields a GAButton. That
        ' type needs a public parameterless constructor, or CreateInstance throws.
        Dim c As BaseFadeLabel = DirectCast(Activator.CreateInstance(Me.GetType()), BaseFadeLabel)
        c.CopyFrom(Me)
        ' Text and Size are set after CopyFrom because CopyFrom leaves both unchanged.
        c.Text = Text
        c.Size = Size
        Return c
    End Function

#Region " Painting "

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The appearance draws the whole button in the current mouse state's colours.
        ' MyBase.OnPaint is not called, so the Button's own drawing does not happen.
        FadeApperance.Paint(FadeApperance.GetPaintEventArg(e, m_MStatus.Status), m_MStatus.Status)
    End Sub

#End Region

#Region " IFadeControl "

    ''' <summary>
    ''' The members of this region pass straight through to the Button's own members, so the button
    ''' can be used as an IFadeControl.
    ''' </summary>
    Public Overrides Property BackColor() As Color Implements IFadeControl.BackColor
        Get
            Return MyBase.BackColor
        End Get
        Set(ByVal value As Color)
            MyBase.BackColor = value
        End Set
    End Property

    Public Overrides Property Text() As String Implements IFadeControl.Text
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property

    Public Overrides Property TextAlign() As ContentAlignment Implements IFadeControl.TextAlign
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the base member, but both reach the same value, so a call through a Button
    ''' reference behaves the same.
    ''' </summary>
    Public Shadows Property Image() As Image Implements IFadeControl.Image
        Get
            Return MyBase.Image
        End Get
        Set(ByVal value As Image)
            MyBase.Image = value
        End Set
    End Property

    Public Shadows Property Padding() As Padding Implements IFadeControl.Padding
        Get
            Return MyBase.Padding
        End Get
        Set(ByVal value As Padding)
            MyBase.Padding = value
        End Set
    End Property

    Public Shadows Property ImageAlign() As ContentAlignment Implements IFadeControl.ImageAlign
        Get
            Return MyBase.ImageAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.ImageAlign = value
        End Set
    End Property

    Public Shadows Property TextImageRelation() As TextImageRelation Implements IFadeControl.TextImageRelation
        Get
            Return MyBase.TextImageRelation
        End Get
        Set(ByVal value As TextImageRelation)
            MyBase.TextImageRelation = value
        End Set
    End Property

    Public Shadows Property Size() As Size Implements IFadeControl.Size
        Get
            Return MyBase.Size
        End Get
        Set(ByVal value As Size)
            MyBase.Size = value
        End Set
    End Property

    Public Overrides Property Font() As Font Implements IFadeControl.Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As Font)
            MyBase.Font = value
        End Set
    End Property

    Public Overrides Property ForeColor() As Color Implements IFadeControl.ForeColor
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            MyBase.ForeColor = value
        End Set
    End Property

    Public Shadows Property Parent() As Control Implements IFadeControl.Parent
        Get
            Return MyBase.Parent
        End Get
        Set(ByVal value As Control)
            MyBase.Parent = value
        End Set
    End Property

    Public Overrides Property MinimumSize() As Size Implements IFadeControl.MinimumSize
        Get
            Return MyBase.MinimumSize
        End Get
        Set(ByVal value As Size)
            MyBase.MinimumSize = value
        End Set
    End Property

#End Region
End Class

''' <summary>
''' The faded button.
''' </summary>
Public Class GAButton
    Inherits BaseFadeLabel
End Class

''' <summary>
''' The mouse state of a faded control (over it, pressed or away), kept from its mouse events;
''' each change repaints the control.
''' </summary>
Friend Class FadeMouseStatus
    ''' <summary>
    ''' Starts as Up (pointer away) until the first mouse event arrives.
    ''' </summary>
    Friend Status As MouseStatusType = MouseStatusType.Up

    Friend Sub New(ByVal c As Control)
        ' Any mouse button sets Down. Releasing sets Hover, which stays until MouseLeave sets Up.
        AddHandler c.MouseEnter, Sub() SetStatus(c, MouseStatusType.Hover)
        AddHandler c.MouseLeave, Sub() SetStatus(c, MouseStatusType.Up)
        AddHandler c.MouseDown, Sub() SetStatus(c, MouseStatusType.Down)
        AddHandler c.MouseUp, Sub() SetStatus(c, MouseStatusType.Hover)
    End Sub

    Private Sub SetStatus(ByVal c As Control, ByVal value As MouseStatusType)
        ' Repaints on every event, even when the state is unchanged.
        Status = value
        c.Invalidate()
    End Sub
End Class
