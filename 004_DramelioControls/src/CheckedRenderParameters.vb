' Supplies the colours for a check box or radio button, keeping one theme for the checked state
' and one for the unchecked state and choosing between them from the parent control's Checked
' value. CrTheme resolves the active theme lazily: it copies the chosen theme, fills its gaps from
' the checked theme, works out gradient stop positions and a string format, and caches the result
' in m_CrTheme. Assigning either theme property clears that cache. Both themes forward their
' ResetCache event to RaiseResetEvent, and Colors returns the checked theme, so code that writes
' through Colors edits it. ApplyStyle overwrites the themes with the preset chosen by ColorStyle
' and then refreshes the parent.
Imports System.ComponentModel

Public Class CheckedRenderParameters
    Inherits Global.Dramelio.Controls.BRenderParameters

#Region "declare private variables"

    ''' <summary>
    ''' Theme used while the parent is checked. Colors also returns it, and CrTheme uses it to fill
    ''' gaps in the unchecked theme. CheckedColors creates it on demand.
    ''' </summary>
    Private m_CheckedColors As ColorTheme
    ''' <summary>
    ''' Theme used while the parent is unchecked. When CrTheme resolves it, missing back, fore and
    ''' border colours are taken from the checked theme.
    ''' </summary>
    Private m_UnCheckedColors As ColorTheme
    ''' <summary>
    ''' Set to True while ApplyStyle runs and reset in its Finally block, whether the preset
    ''' succeeds, returns early or throws.
    ''' </summary>
    Private isBusyApplyingColorStyle As Boolean

#End Region

#Region "Methods"

    ''' <summary>
    ''' Checked or Unchecked
    ''' </summary>
    ''' <value> <c>true</c> if Check is [checked]; otherwise, <c>false</c>.</value>
    Public ReadOnly Property Checked() As Boolean
        Get
            ' Only RadioButton and CheckBox parents expose a checked state here. Any other parent
            ' reads as unchecked, so CrTheme picks UnCheckedColors for it.
            If TypeOf (Me.parent) Is RadioButton Then
                Return (DirectCast(Me.parent, RadioButton)).Checked
            ElseIf TypeOf (Me.parent) Is CheckBox Then
                Return (DirectCast(Me.parent, CheckBox)).Checked
            Else
                Return False
            End If
        End Get
    End Property

#End Region

#Region "Generate Region"
    ''' <summary>
    ''' Resolves and caches the theme the renderer draws with. Nothing is recomputed while m_CrTheme
    ''' holds a value, so a change in Checked shows up only after that cache is cleared, as the
    ''' CheckedColors and UnCheckedColors setters do.
    ''' </summary>
    Protected Friend Overrides ReadOnly Property CrTheme() As ColorTheme
        Get
            If Me.m_CrTheme Is Nothing Then
                ' When the checked theme has a fore colour that differs from the parent's, it is
                ' pushed onto the parent control. This happens on every rebuild, whatever the
                ' checked state is.
                If Not Colors.ForeColor = Color.Empty AndAlso Not parent.ForeColor = Colors.ForeColor Then
                    parent.ForeColor = Colors.ForeColor
                End If

                ' The source theme depends on the parent's state at the moment the cache is built.
                ' Reading CheckedColors or UnCheckedColors here creates and wires that theme if it
                ' does not exist yet.
                If Me.Checked Then
                    Me.m_CrTheme = Me.CheckedColors
                Else
                    Me.m_CrTheme = Me.UnCheckedColors
                End If

                ' Works on a copy so that filling gaps and storing positions and stFormat leave
                ' the user-edited theme unchanged. MemberwiseClone is shallow: the BackColors
                ' array is shared with the source, and the copy starts with the same ResetCache
                ' handlers, so the assignments below raise them.
                Dim crThem As ColorTheme = DirectCast(Me.m_CrTheme.Clone(), ColorTheme)

                ' The BackColors setter already stores Nothing for an empty array, but both cases
                ' are tested here. When checked, the fallback is the theme itself, so a checked
                ' theme with no back colours stays without them.
                If crThem.BackColors Is Nothing OrElse crThem.BackColors.Length = 0 Then
                    crThem.BackColors = Colors.BackColors
                End If

                ' Fore and border colours that Painter.IsClrExist rejects are taken from the
                ' checked theme, the same source used for back colours.
                If Not Painter.IsClrExist(crThem.ForeColor) Then
                    crThem.ForeColor = Colors.ForeColor
                End If

                If Not Painter.IsClrExist(crThem.BorderColor) Then
                    crThem.BorderColor = Colors.BorderColor
                End If

                ' The filled copy replaces the source reference in the cache. The positions and
                ' stFormat below are written onto the copy only.
                Me.m_CrTheme = crThem
                Dim positionLst As List(Of Single) = New List(Of Single)()

                positionLst.Add(0F)
                Dim position As Single = 0
                Dim i As Integer = 0

                ' BackColors must be set by this point. If neither this theme nor
                ' CheckedColors has back colours, Length is read on Nothing. The loop runs
                ' Length - 2 times, and the 0 and 1 ends are added around it, giving one
                ' position per colour. For 3 colours: 0, 0.5, 1. For 4 colours: 0, 0.333,
                ' 0.667, 1, so the steps are even. With a single colour the loop is skipped and
                ' two positions are stored; renderers fill one colour flat and do not read them.
                While i <= Me.m_CrTheme.BackColors.Length - 3
                    ' Position grows by adding the same step each pass rather than being computed
                    ' from i, so Single rounding can drift slightly over long colour lists.
                    position = CSng(position + 1.0 / (Me.m_CrTheme.BackColors.Length - 1))
                    positionLst.Add(position)

                    i += 1
                End While


                ' Appending 1 directly keeps the last stop exactly at the end, even if the summed
                ' steps fall a little short.
                positionLst.Add(1F)
                Me.m_CrTheme.positions = positionLst.ToArray()
                ' The string format is built from the parent and TextAlign only on a cache
                ' rebuild, so the cached format reflects TextAlign as it was when m_CrTheme was
                ' last filled.
                Me.m_CrTheme.stFormat = Painter.CreateStringFormat(parent, TextAlign, False)
            End If

            Return Me.m_CrTheme

        End Get
    End Property


    ''' <summary>
    ''' Passes the host control to the base class. Nothing else is set up here, because both themes
    ''' are created on first read.
    ''' </summary>
    Public Sub New(Parent As Control)
        MyBase.New(Parent)
    End Sub


    ''' <summary>
    ''' DesignerSerializationVisibility.Content makes the designer write out the theme's own
    ''' properties instead of replacing the object, so the instance created by the getter is the one
    ''' edited and saved.
    ''' </summary>
    <DefaultValue(GetType(ColorTheme), ""), Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Description("Fade Appeance Settings")> _
    Public Property CheckedColors() As ColorTheme
        Get
            ' Created on first read and wired to RaiseResetEvent. A theme assigned through the
            ' setter is wired the same way.
            If m_CheckedColors Is Nothing Then
                m_CheckedColors = New ColorTheme()
                AddHandler m_CheckedColors.ResetCache, AddressOf RaiseResetEvent

            End If
            Return m_CheckedColors
        End Get
        Set(value As ColorTheme)
            ' Unhooking the outgoing theme stops it from calling RaiseResetEvent on this object
            ' after it is replaced. Clearing m_CrTheme forces CrTheme to rebuild from the new
            ' value. Assigning Nothing is allowed: the getter then creates a fresh theme on the
            ' next read.
            If m_CheckedColors IsNot Nothing Then RemoveHandler m_CheckedColors.ResetCache, AddressOf RaiseResetEvent
            m_CheckedColors = value
            If m_CheckedColors IsNot Nothing Then AddHandler m_CheckedColors.ResetCache, AddressOf RaiseResetEvent
            Me.m_CrTheme = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Shown in the property grid and serialized the same way as CheckedColors.
    ''' </summary>
    <Description("Fade Appeance Settings"), DefaultValue(GetType(ColorTheme), ""), DesignerSerializationVisibility(DesignerSerializationVisibility.Content), Browsable(True)> _
    Public Property UnCheckedColors() As ColorTheme
        Get
            ' As with CheckedColors, the lazily created or assigned theme is wired to
            ' RaiseResetEvent.
            If m_UnCheckedColors Is Nothing Then
                m_UnCheckedColors = New ColorTheme()
                AddHandler m_UnCheckedColors.ResetCache, AddressOf RaiseResetEvent

            End If
            Return m_UnCheckedColors
        End Get
        Set(value As ColorTheme)
            ' Same swap as the CheckedColors setter: unhook the old theme, hook the new one and
            ' drop the cached theme.
            If m_UnCheckedColors IsNot Nothing Then RemoveHandler m_UnCheckedColors.ResetCache, AddressOf RaiseResetEvent
            m_UnCheckedColors = value
            If m_UnCheckedColors IsNot Nothing Then AddHandler m_UnCheckedColors.ResetCache, AddressOf RaiseResetEvent
            Me.m_CrTheme = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the property grid because it returns the same object as CheckedColors, which is
    ''' already shown. Any code that sets Colors.BackColors, BorderColor or ForeColor is therefore
    ''' editing the checked theme.
    ''' </summary>
    <Browsable(False)> _
    Public Overrides ReadOnly Property Colors() As ColorTheme
        Get
            Return Me.CheckedColors
        End Get
    End Property
#End Region
    ''' <summary>
    ''' Loads the preset named by ColorStyle into Colors (the checked theme) and MouseHoverColors,
    ''' and for the CheckBox preset also into UnCheckedColors. Some presets also set BorderWidth,
    ''' the parent's Font or TextTheme. Values are assigned one property at a time, so each theme
    ''' setter raises ResetCache as the preset is built.
    ''' </summary>
    Protected Overrides Sub ApplyStyle()
        Try
            isBusyApplyingColorStyle = True
            ' Setting the stored hover, checked and unchecked themes to Nothing makes their
            ' getters build fresh ones, so a preset starts from defaults.
            If ColorStyle <> FadedColorStyle.None Then
                ' These are direct field writes, so the setters' RemoveHandler and their clearing
                ' of m_CrTheme do not run here. The old themes keep their handler to
                ' RaiseResetEvent.
                Me.m_MouseHoverColors = Nothing
                Me.m_CheckedColors = Nothing
                Me.m_UnCheckedColors = Nothing
            End If

            ' Each list becomes a typed Color array through ToArray(GetType(Color)). The
            ' DirectCast is needed because ArrayList.ToArray returns Array.
            Dim colorList As ArrayList = New ArrayList()

            Select Case ColorStyle
                Case FadedColorStyle.None
                    ' With no preset nothing is changed, but Return still passes through Finally,
                    ' so the busy flag is cleared and the parent is refreshed.
                    Return
                Case FadedColorStyle.Blue2
                    colorList.Add(Color.FromArgb(64, 0, 0))
                    colorList.Add(Color.FromArgb(0, 0, 64))
                    colorList.Add(Color.FromArgb(0, 0, 0))
                    Me.BorderWidth = 1.0F
                    ' Colors is CheckedColors, so the main colours go into the checked theme. The
                    ' unchecked theme, reset above, has no back colours of its own, and CrTheme
                    ' fills them from this array.
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(0, 0, 0))
                    colorList.Add(Color.FromArgb(0, 64, 0))
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(0, 0, 0))
                    colorList.Add(Color.FromArgb(0, 0, 64))
                    colorList.Add(Color.FromArgb(64, 0, 0))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    ' ForeColor is written to the checked theme. On its next rebuild, CrTheme
                    ' copies it onto the parent's ForeColor.
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                Case FadedColorStyle.Blue3
                    colorList.Add(Color.FromArgb(54, 78, 131))
                    colorList.Add(Color.FromArgb(0, 0, 255))
                    colorList.Add(Color.FromArgb(0, 0, 64))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)
                    colorList = New ArrayList()
                    ' An empty list gives an empty array, which the BackColors setter turns into
                    ' Nothing. This preset therefore leaves the hover theme without back colours.
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(0, 0, 64))
                    colorList.Add(Color.FromArgb(0, 0, 255))
                    colorList.Add(Color.FromArgb(54, 78, 131))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                Case FadedColorStyle.Bubble
                    colorList.Add(Color.FromArgb(245, 245, 245))
                    colorList.Add(Color.FromArgb(240, 255, 255))
                    colorList.Add(Color.FromArgb(245, 245, 245))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(240, 255, 240))
                    ' Bubble is the only preset whose hover background has a single colour.
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(245, 245, 245))
                    colorList.Add(Color.FromArgb(240, 255, 255))
                    colorList.Add(Color.FromArgb(245, 245, 245))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(0, 0, 0)

                ' The CheckBox preset sets no BorderWidth. It is the only case that fills
                ' UnCheckedColors, giving the unchecked state its own black border and a swapped
                ' gradient. Every other preset leaves the unchecked theme at its fresh defaults.
                Case FadedColorStyle.CheckBox
                    colorList = New ArrayList()
                    colorList.Add(Color.WhiteSmoke)
                    colorList.Add(Color.Silver)
                    colorList.Add(Color.WhiteSmoke)
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    Me.Colors.BorderColor = Color.White
                    colorList = New ArrayList()
                    colorList.Add(Color.LightGray)
                    colorList.Add(Color.WhiteSmoke)
                    colorList.Add(Color.LightGray)
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    Me.MouseHoverColors.BorderColor = Color.Silver
                    Me.Colors.ForeColor = Color.Black

                    'Unchecked
                    colorList = New ArrayList()
                    colorList.Add(Color.Silver)
                    colorList.Add(Color.WhiteSmoke)
                    colorList.Add(Color.Silver)
                    Me.UnCheckedColors.BorderColor = Color.Black

                    Me.UnCheckedColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())


                Case FadedColorStyle.DarkGreen
                    colorList.Add(Color.FromArgb(0, 125, 0))
                    colorList.Add(Color.FromArgb(0, 125, 0))
                    colorList.Add(Color.FromArgb(0, 95, 0))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(245, 245, 245)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(0, 95, 0))
                    colorList.Add(Color.FromArgb(0, 125, 0))
                    colorList.Add(Color.FromArgb(0, 125, 0))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(255, 255, 192)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                Case FadedColorStyle.Red
                    colorList.Add(Color.FromArgb(252, 0, 0))
                    colorList.Add(Color.FromArgb(252, 0, 0))
                    colorList.Add(Color.FromArgb(220, 0, 0))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())

                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(245, 245, 245)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(220, 0, 0))
                    colorList.Add(Color.FromArgb(252, 0, 0))
                    colorList.Add(Color.FromArgb(252, 0, 0))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(255, 255, 192)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                Case FadedColorStyle.Dark
                    colorList.Add(Color.FromArgb(62, 62, 62))
                    colorList.Add(Color.FromArgb(62, 62, 62))
                    colorList.Add(Color.FromArgb(14, 13, 32))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(245, 245, 245)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(14, 13, 32))
                    colorList.Add(Color.FromArgb(62, 62, 62))
                    colorList.Add(Color.FromArgb(62, 62, 62))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(255, 255, 192)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                Case FadedColorStyle.Vista
                    colorList.Add(Color.FromArgb(202, 225, 247))
                    colorList.Add(Color.FromArgb(85, 139, 193))
                    colorList.Add(Color.FromArgb(124, 165, 208))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(53, 72, 138)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(124, 165, 208))
                    colorList.Add(Color.FromArgb(85, 139, 193))
                    colorList.Add(Color.FromArgb(202, 225, 247))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(128, 0, 0)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 192)
                ' Metro does not touch the hover theme, so m_MouseHoverColors stays Nothing after
                ' the reset above.
                Case FadedColorStyle.Metro
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(245, 245, 245))
                    colorList.Add(Color.FromArgb(245, 245, 245))
                    colorList.Add(Color.FromArgb(211, 211, 211))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.Gray
                    Me.Colors.ForeColor = Color.FromArgb(0, 0, 0)
                Case FadedColorStyle.Ellegant
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    colorList.Add(Color.FromArgb(90, 109, 128))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(119, 136, 153))
                    colorList.Add(Color.FromArgb(119, 136, 153))
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(90, 109, 128))
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(169, 169, 169)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    ' Replaces the parent control's font, so this preset overrides any font set on
                    ' the control. Elegant also sets a black text shadow with opacity 100 through
                    ' TextTheme.
                    Me.parent.Font = New Font("Tahoma", 15.0F, FontStyle.Bold)
                    Me.TextTheme.ShadowForeColor = Color.Black
                    Me.TextTheme.ShadowOpacity = 100
                Case FadedColorStyle.ParadoxCalendar
                    colorList.Add(Color.FromArgb(90, 135, 215))
                    colorList.Add(Color.FromArgb(3, 55, 145))
                    colorList.Add(Color.FromArgb(90, 135, 215))
                    ' A border width of 0, unlike the 1 used by every other preset that sets one.
                    Me.BorderWidth = 0.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(255, 255, 255)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(90, 135, 215))
                    colorList.Add(Color.FromArgb(3, 55, 145))
                    colorList.Add(Color.FromArgb(90, 135, 215))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(154, 205, 50)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    Me.parent.Font = New Font("Arial", 12.0F, FontStyle.Bold)
                Case FadedColorStyle.DreamAround
                    colorList.Add(Color.FromArgb(93, 114, 136))
                    colorList.Add(Color.FromArgb(94, 103, 128))
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(93, 100, 121)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    colorList.Add(Color.FromArgb(94, 103, 128))
                    colorList.Add(Color.FromArgb(93, 114, 136))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(169, 169, 169)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    Me.parent.Font = New Font("Verdana", 15.0F, FontStyle.Bold)
                ' Macos uses the same colours and border as DreamAround and differs only in its
                ' font.
                Case FadedColorStyle.Macos
                    colorList.Add(Color.FromArgb(93, 114, 136))
                    colorList.Add(Color.FromArgb(94, 103, 128))
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    Me.BorderWidth = 1.0F
                    Me.Colors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    Me.Colors.BorderColor = Color.FromArgb(93, 100, 121)
                    colorList = New ArrayList()
                    Me.MouseHoverColors.BackColors = DirectCast(colorList.ToArray(GetType(Color)), Color())
                    colorList = New ArrayList()
                    colorList.Add(Color.FromArgb(112, 128, 144))
                    colorList.Add(Color.FromArgb(94, 103, 128))
                    colorList.Add(Color.FromArgb(93, 114, 136))
                    Me.MouseHoverColors.BorderColor = Color.FromArgb(169, 169, 169)
                    Me.Colors.ForeColor = Color.FromArgb(255, 255, 255)
                    Me.parent.Font = New Font("Tahoma", 10.0F, FontStyle.Bold)
            End Select
        Catch
            ' Throw with no argument rethrows the original exception with its stack trace, and
            ' Finally still runs afterwards.
            Throw
        Finally
            isBusyApplyingColorStyle = False
            ' Refresh runs after every ApplyStyle call, including the None case and a failed
            ' preset, so the parent repaints with whatever settings were applied.
            Me.parent.Refresh()
        End Try

    End Sub

End Class
