Imports System.ComponentModel

''' <summary>
''' Faded radio button: painted by its SelectionFlatApperance (background, check glyph, image and
''' text) in the colours of the mouse and check state.
''' </summary>
Public Class GARadioButton
    Inherits RadioButton
    Implements IFadeSelectorControl

    ''' <summary>
    ''' Stays Nothing until the FadeApperance property first runs, so the rest of the class reaches
    ''' the appearance through that property.
    ''' </summary>
    Private m_FadeApperance As SelectionFlatApperance
    ''' <summary>
    ''' Created once with this radio button; each paint reads its Status and hands it to both
    ''' GetPaintEventArg and Paint.
    ''' </summary>
    Private ReadOnly m_MStatus As New FadeMouseStatus(Me)

    ''' <summary>
    ''' Raised from Apperance_ColorsChanged with the radio button as sender instead of the
    ''' appearance that fired.
    ''' </summary>
    Public Event ColorsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Implements IFadeControl.ColorsChanged

    ''' <summary>
    ''' Content serialization lets the designer store the appearance's settings inside the form code
    ''' without ever swapping the object.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Appearance")> _
    Public ReadOnly Property FadeApperance() As SelectionFlatApperance Implements IFadeSelectorControl.FadeApperance
        Get
            ' The first read creates the appearance bound to this control and hooks its
            ' ColorsChanged; because this happens only inside the branch, the handler is attached
            ' at most once.
            If m_FadeApperance Is Nothing Then
                m_FadeApperance = New SelectionFlatApperance(Me)
                AddHandler m_FadeApperance.ColorsChanged, AddressOf Apperance_ColorsChanged
            End If
            Return m_FadeApperance
        End Get
    End Property

    ''' <summary>
    ''' A selector has no button appearance; its look is FadeApperance.
    ''' </summary>
    Private ReadOnly Property ButtonApperance() As FadedApperance Implements IFadeControl.FadeApperance
        Get
            ' Callers using the control as an IFadeControl receive Nothing here and must not
            ' dereference it unchecked.
            Return Nothing
        End Get
    End Property

    Private Sub Apperance_ColorsChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent ColorsChanged(Me, e)
    End Sub

    <DefaultValue(0)> _
    Public Property TransparentPercentage() As Integer

    ''' <summary>
    ''' Copies the label's appearance colours, back and fore colours, font and Tag; text, size,
    ''' image and check state are left as they were. Control must not be Nothing.
    ''' </summary>
    Public Sub CopyFrom(ByVal Control As BaseFadeLabel) Implements IFadeControl.CopyFrom
        ' Uses the property, so the appearance is built first if none exists yet.
        FadeApperance.CopyColorsFrom(Control.FadeApperance)
        BackColor = Control.BackColor
        ForeColor = Control.ForeColor
        Font = Control.Font
        Tag = Control.Tag
    End Sub

    ''' <summary>
    ''' The new instance is of the runtime type, so subclasses need a public parameterless
    ''' constructor; it carries over only colours, text and size, not font, Tag, location or check
    ''' state.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim c As GARadioButton = DirectCast(Activator.CreateInstance(Me.GetType()), GARadioButton)
        c.FadeApperance.CopyColorsFrom(FadeApperance)
        c.Text = Text
        c.Size = Size
        Return c
    End Function

#Region " Painting "

    ''' <summary>
    ''' The base OnPaint is skipped, so the standard radio glyph is not drawn and Paint event
    ''' handlers are not called; the appearance paints the whole control from the current mouse
    ''' status.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        FadeApperance.Paint(FadeApperance.GetPaintEventArg(e, m_MStatus.Status), m_MStatus.Status)
    End Sub

    Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
        ' Invalidating after the base call lets CheckedChanged handlers finish before the control
        ' is redrawn with its new state.
        MyBase.OnCheckedChanged(e)
        Invalidate()
    End Sub

#End Region

#Region " IFadeSelectorControl "

    ''' <summary>
    ''' This region only binds base members to IFadeSelectorControl and IFadeControl; each accessor
    ''' forwards to MyBase unchanged, and Shadows members reached through a Control reference give
    ''' the same value.
    ''' </summary>
    Public Shadows Property Checked() As Boolean Implements IFadeSelectorControl.Checked
        Get
            Return MyBase.Checked
        End Get
        Set(ByVal value As Boolean)
            MyBase.Checked = value
        End Set
    End Property

    Public Shadows Property Appearance() As Appearance Implements IFadeSelectorControl.Appearance
        Get
            Return MyBase.Appearance
        End Get
        Set(ByVal value As Appearance)
            MyBase.Appearance = value
        End Set
    End Property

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

    ''' <summary>
    ''' Setting Size through the interface has the same effect as the base setter, including
    ''' relayout.
    ''' </summary>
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

    ''' <summary>
    ''' Assigning Parent through the interface moves the radio button into that container's
    ''' Controls, as Control.Parent does.
    ''' </summary>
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
