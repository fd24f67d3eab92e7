' Holds the colour themes a control is painted with and picks one of them for painting. The
' constructor, Colors, FocusColors and MouseDownColors each build their theme lazily and hook its
' ResetCache event to RaiseResetEvent. The MStatus and FocusColorStyle setters also call
' RaiseResetEvent. CrTheme builds its result only while m_CrTheme is Nothing: it picks a theme
' from the focus style, the parent's focusability and the mouse status, clones it, fills gaps from
' Colors and works out the gradient stop positions. ApplyStyle overwrites the themes with one of
' the preset colour styles and then refreshes the parent control.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
''' <summary>
''' The class to present the normal graphic render parameters
''' </summary>
<TypeConverter(GetType(BaseRenderParamtersConverter))> _
Public Class DefaultRenderParameters
    Inherits BRenderParameters

#Region "Private Member"

    ''' <summary>
    ''' Theme for the normal state and the source of every fallback colour in CrTheme. It is created
    ''' in the constructor and recreated by Colors after ApplyStyle sets it to Nothing.
    ''' </summary>
    Private m_BackColors As ColorTheme
    ''' <summary>
    ''' Theme used when FocusColorStyle is Custom and the parent is focusable. ApplyStyle never
    ''' resets it, so it keeps its colours across style changes.
    ''' </summary>
    Private m_FocusColors As ColorTheme
    ''' <summary>
    ''' Theme used while MStatus is Down and FocusColorStyle is None. MouseDownColors builds it
    ''' lazily.
    ''' </summary>
    Private m_MouseDownColors As ColorTheme
    ''' <summary>
    ''' Stored as a String, not a Char, and in this class it is only read back through PasswordChar.
    ''' </summary>
    Private m_PassChar As String = ""
    ''' <summary>
    ''' Set to True only for the duration of ApplyStyle and lowered again in its Finally block.
    ''' </summary>
    Private isBusyApplyingColorStyle As Boolean
    ''' <summary>
    ''' Starts at None, the first enum member, which matches the DefaultValue of "0" on
    ''' FocusColorStyle.
    ''' </summary>
    Private m_FocusColorStyle As FocusColorTpye

#End Region


    ''' <summary>
    ''' Asks the parent whether it can take focus. IGCheckControl is tested before IGControl, so a
    ''' parent that implements both answers through IGCheckControl. Any other parent counts as not
    ''' focusable.
    ''' </summary>
    <DefaultValue(False)> _
    Private ReadOnly Property Focusable() As Boolean
        Get
            If TypeOf parent Is IGCheckControl Then
                Return DirectCast(parent, IGCheckControl).Focusable
            ElseIf TypeOf parent Is IGControl Then
                Return DirectCast(parent, IGControl).Focusable
            End If
            Return False
        End Get
    End Property

#Region "Constructors"
    ''' <summary>
    ''' Initializes a new instance for the specified control.
    ''' </summary>
    Public Sub New(Parent As Control)
        ' Parent must not be Nothing, because its BackColor and ForeColor are read right after the
        ' base call to seed the normal theme.
        MyBase.New(Parent)
        ' As the Colors getter does, a change of these colours clears the cached theme.
        m_BackColors = New ColorTheme() With {.BackColors = {Parent.BackColor}, .ForeColor = Parent.ForeColor}
        AddHandler m_BackColors.ResetCache, AddressOf RaiseResetEvent
    End Sub

#End Region
#Region "Property"

    ''' <summary>
    ''' Overridden only so that RaiseResetEvent is called after the base has stored the new status.
    ''' CrTheme reads MStatus to choose between MouseDownColors, MouseHoverColors and Colors.
    ''' </summary>
    Protected Friend Overrides Property MStatus() As MouseStatusType
        Get
            Return MyBase.MStatus
        End Get
        Set(value As MouseStatusType)
            MyBase.MStatus = value
            RaiseResetEvent()
        End Set
    End Property

    ''' <summary>
    ''' Returns the cached theme and builds it only while m_CrTheme is Nothing. Example: with
    ''' FocusColorStyle None and MStatus Hover it picks MouseHoverColors. If that theme has an empty
    ''' BackColors array, the clone takes Colors.BackColors, so the control keeps its normal
    ''' gradient and only the hover theme's own fore and border colours differ.
    ''' </summary>
    Protected Friend Overrides ReadOnly Property CrTheme() As ColorTheme
        Get
            If m_CrTheme Is Nothing Then
                ' Any focus style other than None takes precedence. The mouse status is then not
                ' consulted at all, so the Down and Hover themes are never picked.
                If Not FocusColorStyle = FocusColorTpye.None Then
                    ' A parent that cannot take focus falls back to Colors even when a focus style
                    ' is set.
                    If Focusable Then
                        If FocusColorStyle = FocusColorTpye.DefaultFocusColor Then
                            ' DefaultFocusColors is one shared object for all instances. The
                            ' fallbacks below are written to the clone, not to this object.
                            m_CrTheme = DefaultFocusColors
                        Else
                            m_CrTheme = FocusColors
                        End If
                    Else
                        m_CrTheme = Colors
                    End If

                Else
                    If MStatus = MouseStatusType.Down Then
                        m_CrTheme = MouseDownColors
                    ElseIf MStatus = MouseStatusType.Hover Then
                        m_CrTheme = MouseHoverColors
                    Else
                        m_CrTheme = Colors
                    End If
                End If

                ' Cloning first means the gap filling below lands on the cached copy. The picked
                ' theme, such as Colors or MouseDownColors, keeps the values the user set.
                Dim clr = DirectCast(m_CrTheme.Clone(), ColorTheme)
                ' A BackColors array that is Nothing or empty counts as unset. ApplyStyle relies
                ' on this when it assigns an empty hover array.
                If clr.BackColors Is Nothing OrElse clr.BackColors.Length = 0 Then
                    clr.BackColors = Colors.BackColors
                End If
                ' A fore or border colour that Painter.IsClrExist does not accept is taken from
                ' Colors instead.
                If Not Painter.IsClrExist(clr.ForeColor) Then
                    clr.ForeColor = Colors.ForeColor
                End If
                If Not Painter.IsClrExist(clr.BorderColor) Then
                    clr.BorderColor = Colors.BorderColor
                End If
                ' From here on m_CrTheme is the clone, so the positions and string format below
                ' are stored on the cached copy only.
                m_CrTheme = clr
                Dim f As New List(Of Single)
                f.Add(0.0F)
                Dim d As Single = 0.0F
                ' For n BackColors this loop runs n - 2 times in steps of 1/(n - 1), and 0 and 1
                ' are added around it. With 3 colours the positions are {0, 0.5, 1}, and with 4
                ' they are {0, 0.333, 0.667, 1}. With 1 or 2 colours the loop does not run and the
                ' positions are {0, 1}, so a single colour gets two positions.
                For i As Integer = 0 To (m_CrTheme.BackColors.Length - 3)
                    ' Each step adds 1/(n - 1), computed as a Double and then narrowed to Single,
                    ' so d carries single-precision rounding from step to step.
                    d = CSng(d + (1.0# / (m_CrTheme.BackColors.Length - 1)))
                    f.Add(d)
                Next
                ' The last stop is exactly 1.0 rather than a further accumulated d, so rounding
                ' cannot leave the gradient short of its end.
                f.Add(1.0F)
                ' With 2 or more colours there is one position per colour.
                m_CrTheme.positions = f.ToArray()
                ' The string format reflects the parent and TextAlign at build time. It changes
                ' only when the cache is built again.
                m_CrTheme.stFormat = Painter.CreateStringFormat(parent, TextAlign, False)
            End If
            Return m_CrTheme
        End Get
    End Property

    ''' <summary>
    ''' Gets the ColorTheme that represents the basic colors of the FadeMode
    ''' </summary>
    <DefaultValue(GetType(ColorTheme), ""), Description("Fade Appeance Settings"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True)> _
    Public Overrides ReadOnly Property Colors() As ColorTheme
        Get
            ' ApplyStyle sets m_BackColors to Nothing, so the next read rebuilds the theme from
            ' the parent's current colours. ResetCache is hooked on the new object before
            ' ApplyStyle overwrites its colours.
            If m_BackColors Is Nothing Then
                m_BackColors = New ColorTheme() With {.BackColors = {parent.BackColor}, .ForeColor = parent.ForeColor}
                AddHandler m_BackColors.ResetCache, AddressOf RaiseResetEvent
            End If
            Return m_BackColors
        End Get
    End Property

    ''' <summary>
    ''' Gets the ColorTheme that represents the focus colors of the FadeMode
    ''' </summary>
    <Description("Fade Appeance Settings"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True), DefaultValue(GetType(ColorTheme), "")> _
    Public ReadOnly Property FocusColors() As ColorTheme
        Get
            ' No colours are set on the new theme here. Whatever it lacks is filled from Colors
            ' when CrTheme clones it.
            If m_FocusColors Is Nothing Then
                m_FocusColors = New ColorTheme()
                AddHandler m_FocusColors.ResetCache, AddressOf RaiseResetEvent
            End If
            Return m_FocusColors
        End Get
    End Property

    ''' <summary>
    ''' Gets the ColorTheme that represents the mouse down colors of the FadeMode
    ''' </summary>
    <DefaultValue(GetType(ColorTheme), ""), Description("Fade Appeance Settings"), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True)> _
    Public ReadOnly Property MouseDownColors() As ColorTheme
        Get
            ' Rebuilt lazily after ApplyStyle resets it. Styles that assign no down colours, such
            ' as InactiveBackgroundSettings and PerLineBorderStyle, leave it as this fresh theme.
            If m_MouseDownColors Is Nothing Then
                m_MouseDownColors = New ColorTheme()
                AddHandler m_MouseDownColors.ResetCache, AddressOf RaiseResetEvent
            End If
            Return m_MouseDownColors
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets password char
    ''' </summary>
    <DefaultValue(GetType([String]), "")> _
    Public Property PasswordChar() As String
        Get
            Return m_PassChar
        End Get
        Set(value As String)
            ' The value is stored as given with no check, so it may hold Nothing or more than one
            ' character.
            m_PassChar = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Replaces the themes with the preset chosen by ColorStyle. For every style except None, the
    ''' down, hover and normal theme fields are set to Nothing first, so the getters hand out new
    ''' objects. FocusColors and DefaultFocusColors are left as they are. Settings that only some
    ''' cases touch, such as BorderWidth, the parent's Font and TextTheme, keep their earlier values
    ''' whenever a style does not set them.
    ''' </summary>
    Protected Overrides Sub ApplyStyle()
        Try
            ' Raised first and lowered in Finally, so it reads True for the whole body, whichever
            ' path leaves the method.
            isBusyApplyingColorStyle = True
            ' With None nothing is reset and the Select returns at once. The Finally block still
            ' refreshes the parent.
            If ColorStyle <> FadedColorStyle.None Then
                m_MouseDownColors = Nothing
                m_MouseHoverColors = Nothing
                m_BackColors = Nothing
            End If

            Dim tmpclrList As New ArrayList()
            Select Case ColorStyle
                Case FadedColorStyle.None
                    Return
                Case FadedColorStyle.RedAppearance

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(64, 0, 0))
                    tmpclrList.Add(Color.FromArgb(0, 0, 64))
                    tmpclrList.Add(Color.FromArgb(0, 0, 0))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(0, 0, 0))
                    tmpclrList.Add(Color.FromArgb(0, 64, 0))
                    ' Hover gets only two colours, so CrTheme gives it the stops {0, 1}.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(0, 0, 0))
                    tmpclrList.Add(Color.FromArgb(0, 0, 64))
                    tmpclrList.Add(Color.FromArgb(64, 0, 0))
                    ' The down gradient is the normal one in reverse order, so pressing flips the
                    ' direction of the fade.
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)

                Case FadedColorStyle.BlueAppearance


                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(54, 78, 131))
                    tmpclrList.Add(Color.FromArgb(0, 0, 255))
                    tmpclrList.Add(Color.FromArgb(0, 0, 64))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' An empty array makes CrTheme fall back to Colors.BackColors. Hovering keeps
                    ' the normal gradient and only the hover border colour set below changes.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(0, 0, 64))
                    tmpclrList.Add(Color.FromArgb(0, 0, 255))
                    tmpclrList.Add(Color.FromArgb(54, 78, 131))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)

                Case FadedColorStyle.SilverAppearance
                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(245, 245, 245))
                    tmpclrList.Add(Color.FromArgb(240, 255, 255))
                    tmpclrList.Add(Color.FromArgb(245, 245, 245))
                    Me.BorderWidth = 1.0F
                    ' The first and last stops match, so the fade runs out to the middle colour at
                    ' 0.5 and back again.
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(240, 255, 240))
                    ' A single colour. CrTheme still gives it the two positions {0, 1}.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(245, 245, 245))
                    tmpclrList.Add(Color.FromArgb(240, 255, 255))
                    tmpclrList.Add(Color.FromArgb(245, 245, 245))
                    ' Identical to the normal gradient, so pressing does not change the back
                    ' colour.
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(0, 0, 0)

                ' This case sets no BorderWidth and no down colours. The width from the previous
                ' style stays, and MouseDownColors remains the fresh theme made after the reset,
                ' filled from Colors in CrTheme.
                Case FadedColorStyle.InactiveBackgroundSettings
                    ' custom back normal color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.Silver)
                    tmpclrList.Add(Color.WhiteSmoke)
                    tmpclrList.Add(Color.Silver)
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    Me.Colors.BorderColor = Color.White

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.LightGray)
                    tmpclrList.Add(Color.WhiteSmoke)
                    tmpclrList.Add(Color.LightGray)
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())
                    MouseHoverColors.BorderColor = Color.Silver

                    ' custom fore normal color
                    Me.Colors.ForeColor = Color.Black

                Case FadedColorStyle.GreenAppearance

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(0, 125, 0))
                    ' Two equal stops at 0 and 0.5 keep the first half flat, so the fade to the
                    ' darker colour happens between 0.5 and 1.
                    tmpclrList.Add(Color.FromArgb(0, 125, 0))
                    tmpclrList.Add(Color.FromArgb(0, 95, 0))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(245, 245, 245)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty again, so the hover state reuses the normal back colours.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())


                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(0, 95, 0))
                    tmpclrList.Add(Color.FromArgb(0, 125, 0))
                    tmpclrList.Add(Color.FromArgb(0, 125, 0))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(255, 255, 192)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)

                Case FadedColorStyle.RedAppearance2

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(252, 0, 0))
                    tmpclrList.Add(Color.FromArgb(252, 0, 0))
                    tmpclrList.Add(Color.FromArgb(220, 0, 0))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(245, 245, 245)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty hover array, so the normal back colours are reused on hover.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(220, 0, 0))
                    tmpclrList.Add(Color.FromArgb(252, 0, 0))
                    tmpclrList.Add(Color.FromArgb(252, 0, 0))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(255, 255, 192)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)

                Case FadedColorStyle.DimgrayAppearance

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(62, 62, 62))
                    tmpclrList.Add(Color.FromArgb(62, 62, 62))
                    tmpclrList.Add(Color.FromArgb(14, 13, 32))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(245, 245, 245)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty, so hover falls back to the normal back colours.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(14, 13, 32))
                    tmpclrList.Add(Color.FromArgb(62, 62, 62))
                    tmpclrList.Add(Color.FromArgb(62, 62, 62))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.Yellow
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)


                Case FadedColorStyle.BlueSkyAppearance

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(202, 225, 247))
                    tmpclrList.Add(Color.FromArgb(85, 139, 193))
                    tmpclrList.Add(Color.FromArgb(124, 165, 208))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(53, 72, 138)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty, so hover takes Colors.BackColors through CrTheme.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(124, 165, 208))
                    tmpclrList.Add(Color.FromArgb(85, 139, 193))
                    tmpclrList.Add(Color.FromArgb(202, 225, 247))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(128, 0, 0)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 192)

                ' Only the normal colours and the two border colours are set. After the reset, the
                ' hover back colours and all the down colours come from Colors through CrTheme's
                ' fallbacks.
                Case FadedColorStyle.PerLineBorderStyle

                    ' custom back normal color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(245, 245, 245))
                    tmpclrList.Add(Color.FromArgb(245, 245, 245))
                    tmpclrList.Add(Color.FromArgb(211, 211, 211))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())
                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.Gray
                    Me.Colors.ForeColor = Color.FromArgb(0, 0, 0)
                    MouseHoverColors.BorderColor = Color.White

                Case FadedColorStyle.SlateGrayAppearance

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    tmpclrList.Add(Color.FromArgb(90, 109, 128))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(119, 136, 153))
                    tmpclrList.Add(Color.FromArgb(119, 136, 153))
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(90, 109, 128))
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(169, 169, 169)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)

                    ' The font is set on the parent control itself. No other case without a font
                    ' undoes it, so it stays after switching to such a style.
                    Me.parent.Font = New Font("Tahoma", 15, FontStyle.Bold)

                    ' change the text shadow color
                    TextTheme.ShadowForeColor = Color.Black
                    ' Only this case touches TextTheme, so the shadow settings outlast a later
                    ' switch of style.
                    TextTheme.ShadowOpacity = 100

                Case FadedColorStyle.JITAppearance
                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(90, 135, 215))
                    tmpclrList.Add(Color.FromArgb(3, 55, 145))
                    tmpclrList.Add(Color.FromArgb(90, 135, 215))
                    ' This is the only style that sets a border width of zero.
                    Me.BorderWidth = 0.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty, so hover keeps the normal back colours.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(90, 135, 215))
                    tmpclrList.Add(Color.FromArgb(3, 55, 145))
                    tmpclrList.Add(Color.FromArgb(90, 135, 215))
                    ' The same colours as the normal gradient, so pressing does not change the
                    ' back colour.
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    Me.parent.Font = New Font("Arial", 12, FontStyle.Bold)
                Case FadedColorStyle.PerLineBorderStyle2
                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(93, 114, 136))
                    tmpclrList.Add(Color.FromArgb(94, 103, 128))
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(93, 100, 121)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty, so hover reuses the normal back colours.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    tmpclrList.Add(Color.FromArgb(94, 103, 128))
                    tmpclrList.Add(Color.FromArgb(93, 114, 136))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(169, 169, 169)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    Me.parent.Font = New Font("Verdana", 15, FontStyle.Bold)

                Case FadedColorStyle.PerLineBorderStyle3

                    ' custom back normal color
                    tmpclrList.Add(Color.FromArgb(93, 114, 136))
                    tmpclrList.Add(Color.FromArgb(94, 103, 128))
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom border normal color
                    tmpclrList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(93, 100, 121)

                    ' custom back hover color
                    tmpclrList = New ArrayList()
                    ' Empty, so hover reuses the normal back colours.
                    MouseHoverColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    ' custom back down color
                    tmpclrList = New ArrayList()
                    tmpclrList.Add(Color.FromArgb(112, 128, 144))
                    tmpclrList.Add(Color.FromArgb(94, 103, 128))
                    tmpclrList.Add(Color.FromArgb(93, 114, 136))
                    MouseDownColors.BackColors = DirectCast(tmpclrList.ToArray(GetType(Color)), Color())

                    MouseHoverColors.BorderColor = Color.FromArgb(169, 169, 169)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    Me.parent.Font = New Font("Tahoma", 10, FontStyle.Bold)

            End Select
        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its stack trace. The
            ' Finally block still runs before the exception leaves the method.
            Throw
        Finally
            isBusyApplyingColorStyle = False
            ' Refresh invalidates the parent and repaints it at once. This happens on every exit,
            ' including the None return and a thrown exception.
            parent.Refresh()
        End Try
    End Sub

    ''' <summary>
    ''' Whether text control on focus has different back color
    ''' </summary>
    <DefaultValue(GetType(FocusColorTpye), "0")> _
    Public Property FocusColorStyle() As FocusColorTpye
        Get
            Return m_FocusColorStyle
        End Get
        Set(value As FocusColorTpye)
            m_FocusColorStyle = value
            ' RaiseResetEvent follows every assignment, even when the value is unchanged.
            RaiseResetEvent()
        End Set
    End Property
    ''' <summary>
    ''' Created lazily once and shared by every instance. Unlike the instance themes, no ResetCache
    ''' handler is hooked to it in this class.
    ''' </summary>
    Public Shared ReadOnly Property DefaultFocusColors() As ColorTheme
        Get
            If m_DefaultFocusColors Is Nothing Then
                m_DefaultFocusColors = New ColorTheme()
            End If
            Return m_DefaultFocusColors
        End Get
    End Property
    Private Shared m_DefaultFocusColors As ColorTheme


    ''' <summary>
    ''' With None, CrTheme chooses by mouse status. With either of the other two members it chooses
    ''' by focusability, using DefaultFocusColors or FocusColors.
    ''' </summary>
    Public Enum FocusColorTpye
        None
        ''' <summary>
        ''' Use the default color of the control
        ''' </summary>
        DefaultFocusColor
        ''' <summary>
        ''' Use custom color for the control when the control has the focus
        ''' </summary>
        Custom
    End Enum
End Class
