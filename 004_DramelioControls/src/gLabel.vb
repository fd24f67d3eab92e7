Imports System.ComponentModel

''' <summary>
''' Where the keys of the on-screen keyboards and keypads land: the focused control of the
''' key's form (followed down through containers), and the text a key adds to it.
''' </summary>
Friend Module KeyTarget

    Friend Function FocusedControl(ByVal btn As Control) As Control
        Dim c As Control = btn.FindForm()
        If c Is Nothing Then
            c = btn
            While c.Parent IsNot Nothing
                c = c.Parent
            End While
        End If
        While TypeOf c Is ContainerControl AndAlso DirectCast(c, ContainerControl).ActiveControl IsNot Nothing
            c = DirectCast(c, ContainerControl).ActiveControl
        End While
        Return c
    End Function

    ''' <summary>
    ''' The text a key types: its caption when that is one character (so the case the keyboard
    ''' shows is kept), a blank for Space, and nothing for the function keys.
    ''' </summary>
    Friend Function KeyText(ByVal btn As Control, ByVal key As Keys) As String
        If key = Keys.Space Then Return " "
        Dim cap As String = btn.Text.Trim
        If cap.Length = 1 Then Return cap
        Return ""
    End Function
End Module

''' <summary>
''' Label of the "g" family, painted like gButton. It can also serve as a touch entry field: when
''' Focusable it takes the focus on a click, shows the focus colours, and the on-screen keys
''' (SendToLabel) type into it at SelectionStart.
''' </summary>
Public Class gLabel
    Inherits Label
    Implements IGControl

    Public Shared Property DefaultFocusColor As Color
    Public Shared Property DefaultFocusForeColor As Color
    Public Shared Property DefaultNotFocusColor As Color
    Public Shared Property DefaultNotFocusForeColor As Color

    Private m_Parameters As DefaultRenderParameters
    Private ReadOnly m_Link As New RenderLink(Me)
    Private m_RenderType As ButtonRenderType
    Private m_Focusable As Boolean
    Private m_WaterMarkText As String = ""
    Private m_TextImageRelation As TextImageRelation = TextImageRelation.Overlay
    Private m_Numeric As Boolean
    Private m_CustomFormat As String
    Private m_Format As StringFormatType
    Private m_SelectionStart As Integer
    Private m_FocussedColor As Color, m_FocussedForeColor As Color
    Private m_NotFocussedColor As Color, m_NotFocussedForeColor As Color
    Private m_UseFocusColors As Boolean
    Private m_UseDefaultFocusColors As Boolean

    Public Sub New()
        MyBase.New()
        SetStyle(ControlStyles.Selectable, False)
    End Sub

    ''' <summary>
    ''' Types one on-screen key into the focused gLabel of the key's form (else, for a keypad's key,
    ''' into the keypad's field): Back removes the character before SelectionStart, other keys
    ''' insert their text there. A numeric label takes digits, the point and the minus sign only.
    ''' </summary>
    Public Shared Sub SendToLabel(ByVal btn As Control, ByVal key As Keys)
        Dim lbl As gLabel = TryCast(KeyTarget.FocusedControl(btn), gLabel)
        ' With the form's focus on no such field (on a list just tapped, say), a keypad's own keys
        ' type into the keypad's field.
        If lbl Is Nothing AndAlso btn.Parent IsNot Nothing AndAlso TypeOf btn.Parent.Parent Is gKeyPad Then lbl = TryCast(DirectCast(btn.Parent.Parent, gKeyPad).KeyField, gLabel)
        If lbl Is Nothing Then Return
        Dim txt As String = lbl.Text
        Dim pos As Integer = lbl.SelectionStart
        If pos < 0 OrElse pos > txt.Length Then pos = txt.Length
        If key = Keys.Back Then
            If pos = 0 Then Return
            txt = txt.Remove(pos - 1, 1)
            pos -= 1
        Else
            Dim add As String = KeyTarget.KeyText(btn, key)
            If add = "" OrElse (lbl.Numeric AndAlso "0123456789.-".IndexOf(add) < 0) Then Return
            txt = txt.Insert(pos, add)
            pos += add.Length
        End If
        lbl.Text = txt
        lbl.SelectionStart = pos
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Category("Appearance")> _
    Public ReadOnly Property Parameters() As DefaultRenderParameters Implements IGControl.Parameters
        Get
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
            m_RenderType = value
            m_Link.Render = RenderCollection.PareseRenderType(value)
            Invalidate()
        End Set
    End Property

#Region " Entry "

    ''' <summary>
    ''' The number the text starts with (Val), 0 for none. Setting it writes the number with
    ''' CustomFormat when one is set.
    ''' </summary>
    <Browsable(False)> _
    Public Property Value() As Decimal
        Get
            Return CDec(Val(Text))
        End Get
        Set(ByVal value As Decimal)
            If String.IsNullOrEmpty(m_CustomFormat) Then
                Text = value.ToString()
            Else
                Text = value.ToString(m_CustomFormat)
            End If
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property Numeric() As Boolean
        Get
            Return m_Numeric
        End Get
        Set(ByVal value As Boolean)
            m_Numeric = value
        End Set
    End Property

    <DefaultValue(GetType(String), "")> _
    Public Property CustomFormat() As String
        Get
            Return m_CustomFormat
        End Get
        Set(ByVal value As String)
            m_CustomFormat = value
        End Set
    End Property

    <DefaultValue(GetType(StringFormatType), "0")> _
    Public Property Format() As StringFormatType
        Get
            Return m_Format
        End Get
        Set(ByVal value As StringFormatType)
            m_Format = value
        End Set
    End Property

    ''' <summary>
    ''' Where the next key is typed; a text change moves it to the end.
    ''' </summary>
    <Browsable(False)> _
    Public Property SelectionStart() As Integer
        Get
            Return m_SelectionStart
        End Get
        Set(ByVal value As Integer)
            m_SelectionStart = value
        End Set
    End Property

    Public Function GetActualSize() As SizeF
        Using g As Graphics = CreateGraphics()
            Return g.MeasureString(Text, Font)
        End Using
    End Function

#End Region

#Region " Focus "

    <DefaultValue(False)> _
    Public Property Focusable() As Boolean Implements IGControl.Focusable
        Get
            Return m_Focusable
        End Get
        Set(ByVal value As Boolean)
            m_Focusable = value
            SetStyle(ControlStyles.Selectable, value)
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property FocussedColor() As Color
        Get
            Return m_FocussedColor
        End Get
        Set(ByVal value As Color)
            m_FocussedColor = value
            ApplyFocusColors()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property FocussedForeColor() As Color
        Get
            Return m_FocussedForeColor
        End Get
        Set(ByVal value As Color)
            m_FocussedForeColor = value
            ApplyFocusColors()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property NotFocussedColor() As Color
        Get
            Return m_NotFocussedColor
        End Get
        Set(ByVal value As Color)
            m_NotFocussedColor = value
            ApplyFocusColors()
        End Set
    End Property

    <DefaultValue(GetType(Color), "")> _
    Public Property NotFocussedForeColor() As Color
        Get
            Return m_NotFocussedForeColor
        End Get
        Set(ByVal value As Color)
            m_NotFocussedForeColor = value
            ApplyFocusColors()
        End Set
    End Property

    <DefaultValue(False)> _
    Public Property UseFocusColors() As Boolean
        Get
            Return m_UseFocusColors
        End Get
        Set(ByVal value As Boolean)
            m_UseFocusColors = value
            ApplyFocusColors()
        End Set
    End Property

    ''' <summary>
    ''' Takes the shared Default* colours as the focus colours.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property UseDefaultFocusColors() As Boolean
        Get
            Return m_UseDefaultFocusColors
        End Get
        Set(ByVal value As Boolean)
            m_UseDefaultFocusColors = value
            If value Then
                m_FocussedColor = DefaultFocusColor
                m_FocussedForeColor = DefaultFocusForeColor
                m_NotFocussedColor = DefaultNotFocusColor
                m_NotFocussedForeColor = DefaultNotFocusForeColor
                m_UseFocusColors = True
            End If
            ApplyFocusColors()
        End Set
    End Property

    ''' <summary>
    ''' Same rule as the text boxes: a colour is applied only when focus colours are on and the
    ''' colour is set.
    ''' </summary>
    Private Sub ApplyFocusColors()
        If Not m_UseFocusColors Then Return
        Dim back As Color = If(Focused, m_FocussedColor, m_NotFocussedColor)
        Dim fore As Color = If(Focused, m_FocussedForeColor, m_NotFocussedForeColor)
        If Painter.IsClrExist(back) Then BackColor = back
        If Not fore.IsEmpty Then ForeColor = fore
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        If m_Focusable Then Focus()
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        ApplyFocusColors()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        ApplyFocusColors()
    End Sub

#End Region

#Region " IGControl "

    <DefaultValue("")> _
    Public Property WaterMarkText() As String Implements IGControl.WaterMarkText
        Get
            Return m_WaterMarkText
        End Get
        Set(ByVal value As String)
            m_WaterMarkText = value
            Invalidate()
        End Set
    End Property

    Public Overrides Property TextAlign() As ContentAlignment Implements IGControl.TextAlign
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property

    <DefaultValue(GetType(TextImageRelation), "0")> _
    Public Property TextImageRelation() As TextImageRelation Implements IGControl.TextImageRelation
        Get
            Return m_TextImageRelation
        End Get
        Set(ByVal value As TextImageRelation)
            m_TextImageRelation = value
            Invalidate()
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

    Public Sub InvPaint(ByVal c As Control, ByVal e As PaintEventArgs) Implements IGControl.InvPaint
        InvokePaint(c, e)
    End Sub

    Public Sub InvPaintBack(ByVal c As Control, ByVal e As PaintEventArgs) Implements IGControl.InvPaintBack
        InvokePaintBackground(c, e)
    End Sub

#End Region

#Region " Renderer "

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If m_Link.Render Is Nothing Then MyBase.OnPaint(e) Else m_Link.Render.OnPaint(Me, e)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        If m_Link.Render Is Nothing Then MyBase.OnPaintBackground(e) Else m_Link.Render.OnPaintBackground(Me, e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        m_SelectionStart = Text.Length
        MyBase.OnTextChanged(e)
    End Sub

#End Region
End Class

''' <summary>
''' Text box with a watermark text and a numeric Value written with CustomFormat.
''' </summary>
Public Class gTextBox
    Inherits TextBox

    <DefaultValue("")> _
    Public Property WaterMarkText() As String = ""

    <DefaultValue(GetType(String), "")> _
    Public Property CustomFormat() As String

    <Browsable(False)> _
    Public Property Value() As Double
        Get
            Return Val(Text)
        End Get
        Set(ByVal value As Double)
            If String.IsNullOrEmpty(CustomFormat) Then Text = value.ToString() Else Text = value.ToString(CustomFormat)
        End Set
    End Property
End Class
