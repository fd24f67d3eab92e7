' A touch keyboard control whose keys are KeyBoatdButton controls laid out in nested
' TableLayoutPanels. The constructor gathers every key into m_BtnCtls and routes each key's
' MouseUp through Key_MouseUp. There, PressKey updates the shared Caps and Shift flags and the
' letter case, a toggle key folds or unfolds the keyboard, ApplyKeyColors repaints the keys, and
' the click events are raised. The colour, font and sending properties only store a value and then
' rerun ApplyKeyColors. For that reason m_BtnCtls must be filled in the constructor before any of
' them can reach the keys.
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class KeyBoard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base control is disposed even if disposing the designer
        ' component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Designer-created keys and rows. Most keys are never named in code; CollectKeys finds them
    ''' through the panel tree, and only the toggle, Enter, Esc, Caps, Shift and folded keys are
    ''' reached by field.
    ''' </summary>
    Friend WithEvents Button8 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn0 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn1 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn2 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn3 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn4 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn5 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn6 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn7 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn9 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btn8 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tblRow1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbRow2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnU As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnY As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button14 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnP As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnO As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnW As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnQ As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnTab As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnT As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnR As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnE As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button34 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button35 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button23 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button24 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tbRow5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAlt As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnSpace As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnCtrl As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tbRow4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnM As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnN As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button42 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button43 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button44 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnB As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnZ As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnShift As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnX As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnV As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnC As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents tbRow3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnH As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnJ As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnL As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnK As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnG As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnCaps As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnF As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnKepP As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button33 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents Button36 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnA As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button38 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents TBALL As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button39 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents KeyBoatdButton2 As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnEnter As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnBackSpace As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnArrow As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnEsc As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents btnToggle As Dramelio.Controls.KeyBoatdButton
    Friend WithEvents pcMin As Dramelio.Controls.KeyBoatdButton

#Region " Members "

    ''' <summary>
    ''' The Caps and Shift state is passed ByRef into PressKey, which flips it, and into KeyColors,
    ''' which picks the checked or unchecked colour for those two keys.
    ''' </summary>
    Private m_Caps As Boolean, m_Shift As Boolean
    Public Event ToggleClicked As ToggleClickedEventHandler
    Private m_ShowToggle As Boolean
    Private m_UseLabels As Boolean, m_ShowShift As Boolean, m_ShowCaps As Boolean
    Private m_ShowEnter As Boolean
    Private m_ShowColorChanger As Boolean
    Private m_ShowEscape As Boolean
    Private m_MiddleButons As Control.ControlCollection
    Private m_IsShift As Boolean

    ''' <summary>
    ''' Every key is gathered once in the constructor. The hook-up, letter case, colouring and
    ''' colour-style loops all walk this array, so a key added to the panels later is left out of
    ''' all of them.
    ''' </summary>
    Private m_BtnCtls() As Control
    ''' <summary>
    ''' Colour fields start as Color.Empty, which ApplyKeyColors and KeyColors read as "leave the
    ''' key's own colour".
    ''' </summary>
    Private m_KeysBackColor As Color
    Private m_KeysForeColor As Color
    Private m_KeysBackColor2 As Color
    Private m_KeysCheckedColor As Color
    Private m_KeysUnCheckedColor As Color
    Private m_KeysFunctionColor1 As Color
    Private m_KeysFunctionColor2 As Color
    ''' <summary>
    ''' A value of 0 or below leaves the keys' opacity alone. A value of 100 or more makes ordinary
    ''' keys fully transparent (see KeyColors).
    ''' </summary>
    Private m_KeysTransparentPercentage As Integer
    Private m_ColorStyle As FadedColorStyle
    Private m_FunctionColorStyle As FadedColorStyle
    Private m_SendMainFunctionKeys As Boolean
    Private m_KeysFont As Font

#End Region

#Region " Events "

    Public Event KeyBoardColorChanged As KeyBoardColorChangedEventHandler
    Public Event ActiveControlChanged As ActiveControlChangedEventHandler

    Public Event KeyClicked As KeyClickedEventHandler
    Public Event KeyNumricClicked As KeyNumricClickedEventHandler
    Public Event KeyFunctionClicked As KeyFunctionClickedEventHandler


#End Region

#Region " Constructors "

    Private crStyle As Integer
    ''' <summary>
    ''' Backing value for Toggled. The constructor does not go through the setter, so the initial
    ''' visibility is set there directly.
    ''' </summary>
    Private m_Toggled As Boolean
#End Region

#Region " Keys "

    Public Sub New()
        InitializeComponent()
        ' Collection must come after InitializeComponent, because before it the panels and keys do
        ' not exist.
        m_BtnCtls = CollectKeys(Of KeyBoatdButton)(Me)
        For Each k As KeyBoatdButton In m_BtnCtls
            ' MouseUp rather than Click is used here, following the order given in PressKey's
            ' summary (after the key's own OnMouseUp work).
            AddHandler k.MouseUp, AddressOf Key_MouseUp
            AddHandler k.ActiveControlChanged, AddressOf Key_ActiveControlChanged
        Next
        ' These flags are set to match the DefaultValue(True) attributes. The key controls
        ' themselves keep whatever visibility the designer gave them.
        m_ShowToggle = True : m_ShowShift = True : m_ShowCaps = True : m_ShowEnter = True : m_ShowEscape = True
        ' The folded key starts hidden, so the full keyboard shows while m_Toggled is False.
        pcMin.Visible = False
        ' Both flags start False, so False Xor False puts every letter key in lower case at start.
        SetLetterCase(m_BtnCtls, m_Caps Xor m_Shift)
    End Sub

    ''' <summary>
    ''' The keys of type T in parent and the containers within it (KeyBoard, gKeyBoard).
    ''' </summary>
    Friend Shared Function CollectKeys(Of T As Control)(ByVal parent As Control) As Control()
        ' Recursion goes only into controls that are not T. A T nested inside another T is
        ' therefore not collected. An empty parent yields an empty array, not Nothing.
        Dim keys As New List(Of Control)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then keys.Add(c) Else keys.AddRange(CollectKeys(Of T)(c))
        Next
        Return keys.ToArray()
    End Function

    ''' <summary>
    ''' A non-empty Tag wins over Text, so a key can be named "caps", "shift" or "toggler" whatever
    ''' caption it shows. Both sources are trimmed and lower-cased, so "  Caps " matches "caps".
    ''' </summary>
    Private Shared Function KeyName(ByVal k As Control) As String
        If k.Tag IsNot Nothing AndAlso k.Tag.ToString <> "" Then Return k.Tag.ToString.Trim.ToLower
        Return k.Text.Trim.ToLower
    End Function

    Private Shared Function IsLetterKey(ByVal k As Control) As Boolean
        ' Decided on Text, not Tag: only a one-character alphabetic caption counts as a letter, so
        ' "Tab" or "5" is not one.
        Return k.Text.Length = 1 AndAlso Char.IsLetter(k.Text(0))
    End Function

    ''' <summary>
    ''' Letters show (and so type) in upper case while exactly one of Caps and Shift is on.
    ''' </summary>
    Friend Shared Sub SetLetterCase(ByVal keys As Control(), ByVal upper As Boolean)
        For Each k As Control In keys
            ' Example: Caps on and Shift on gives True Xor True = False, so letters drop back to
            ' lower case.
            If IsLetterKey(k) Then k.Text = If(upper, k.Text.ToUpper, k.Text.ToLower)
        Next
    End Sub

    ''' <summary>
    ''' After the key has done its work (the key's OnMouseUp): Caps and Shift turn over and change
    ''' the letters, a letter ends a Shift. True for a toggle key, which folds or unfolds the
    ''' keyboard (KeyBoard, gKeyBoard).
    ''' </summary>
    Friend Shared Function PressKey(ByVal k As Control, ByVal keys As Control(), ByRef caps As Boolean, ByRef shift As Boolean) As Boolean
        ' caps and shift are ByRef, so a toggle changes the caller's fields directly; Key_MouseUp
        ' passes m_Caps and m_Shift.
        Select Case KeyName(k)
            Case "caps"
                caps = Not caps
            Case "shift"
                shift = Not shift
            Case "toggler"
                ' Returns before SetLetterCase, so a toggle key never changes Caps, Shift or the
                ' letter case.
                Return True
            Case Else
                ' Any key other than a letter pressed while Shift is on (for example "5") returns
                ' here without touching the state. Shift therefore stays on until a letter is
                ' typed or Shift is pressed again.
                If Not (shift AndAlso IsLetterKey(k)) Then Return False
                ' A one-shot Shift: pressing "a" with Shift on and Caps off clears Shift, and
                ' SetLetterCase(False Xor False) returns the letters to lower case.
                shift = False
        End Select
        SetLetterCase(keys, caps Xor shift)
        Return False
    End Function

    ''' <summary>
    ''' A key's mouse-up: PressKey, the keys' colours, then the click is reported.
    ''' </summary>
    Private Sub Key_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim k As KeyBoatdButton = DirectCast(sender, KeyBoatdButton)
        ' PressKey has to run before ApplyKeyColors, because the Caps and Shift key colours are
        ' read from the flags it has just changed.
        If PressKey(k, m_BtnCtls, m_Caps, m_Shift) Then
            ' Going through the property also swaps the visibility of the full keyboard and the
            ' folded key.
            Toggled = Not Toggled
            RaiseEvent ToggleClicked(Me, EventArgs.Empty)
        End If
        ApplyKeyColors()
        Dim args As New KeyBoardButtonClickedEventArgs(k)
        ' A numeric key raises only the numeric event. Only a key that is not numeric can raise
        ' the function event. KeyClicked below is raised for every key, after either of those.
        If k.IsNumricKey Then
            RaiseEvent KeyNumricClicked(Me, args)
        ElseIf k.IsFunctionKey Then
            RaiseEvent KeyFunctionClicked(Me, args)
        End If
        RaiseEvent KeyClicked(Me, args)
    End Sub

    Private Sub Key_ActiveControlChanged(ByVal sender As Object, ByVal e As KeyBoardClickedEventArgs)
        ' Passes the key's notice on with this keyboard as sender, wrapping the same KeyButton in
        ' the class's own event args.
        RaiseEvent ActiveControlChanged(Me, New KeyBoardButtonClickedEventArgs(e.KeyButton))
    End Sub

    ''' <summary>
    ''' The two colours of a key, Color.Empty where the key keeps its own: function keys (and the
    ''' toggle key) the function colours, the others the key colours with percent taken off their
    ''' opacity, Caps and Shift the checked or unchecked colour (KeyBoard, gKeyBoard).
    ''' </summary>
    Friend Shared Function KeyColors(ByVal k As Control, ByVal isFunctionKey As Boolean, ByVal caps As Boolean, ByVal shift As Boolean, ByVal percent As Integer, _
                                     ByVal back1 As Color, ByVal back2 As Color, ByVal fn1 As Color, ByVal fn2 As Color, ByVal checked As Color, ByVal unchecked As Color) As Color()
        ' Converts the transparency percent into an alpha value, clamped to 0–255. Example: 25
        ' gives CInt(255 * 75 / 100) = CInt(191.25) = 191, and 150 gives a negative value that
        ' clamps to 0.
        Dim alpha As Integer = Math.Max(0, Math.Min(255, CInt(255 * (100 - percent) / 100)))
        ' The toggle key is recognised by name and gets the function colours even when
        ' IsFunctionKey is False.
        Dim fn As Boolean = isFunctionKey OrElse KeyName(k) = "toggler"
        Dim c1 As Color = If(fn, fn1, back1)
        Dim c2 As Color = If(fn, fn2, back2)
        ' Function keys and a percent of 0 or below keep their colours' alpha. Empty colours stay
        ' empty, so the key keeps its own.
        If Not fn AndAlso percent > 0 Then
            ' Math.Min only ever lowers opacity. A colour already at alpha 100 with 25% (alpha
            ' 191) stays at 100.
            If Not c1.IsEmpty Then c1 = Color.FromArgb(Math.Min(alpha, CInt(c1.A)), c1)
            If Not c2.IsEmpty Then c2 = Color.FromArgb(Math.Min(alpha, CInt(c2.A)), c2)
        End If
        If KeyName(k) = "caps" OrElse KeyName(k) = "shift" Then
            ' Caps looks at the caps flag and Shift at the shift flag. An empty checked or
            ' unchecked colour leaves c1 as computed above, and the second colour is never
            ' replaced.
            Dim cc As Color = If(If(KeyName(k) = "caps", caps, shift), checked, unchecked)
            If Not cc.IsEmpty Then c1 = cc
        End If
        Return New Color() {c1, c2}
    End Function

    ''' <summary>
    ''' Gives the keys the keyboard's colours (KeyColors), fore colour and font.
    ''' </summary>
    Private Sub ApplyKeyColors()
        ' Guards against property setters that run before the constructor has collected the keys.
        If m_BtnCtls Is Nothing Then Return
        For Each k As KeyBoatdButton In m_BtnCtls
            Dim c As Color() = KeyColors(k, k.IsFunctionKey, m_Caps, m_Shift, m_KeysTransparentPercentage, m_KeysBackColor, m_KeysBackColor2, _
                                         m_KeysFunctionColor1, m_KeysFunctionColor2, m_KeysCheckedColor, m_KeysUnCheckedColor)
            ' Only non-empty results are written, so clearing a colour back to Color.Empty does
            ' not reset keys already painted with it.
            If Not c(0).IsEmpty Then k.FadeApperance.BackColor = c(0)
            If Not c(1).IsEmpty Then k.FadeApperance.BackColorDark = c(1)
            If Not m_KeysForeColor.IsEmpty Then k.ForeColor = m_KeysForeColor
            If m_KeysFont IsNot Nothing Then k.Font = m_KeysFont
            ' Not colour values, but these are pushed to every key here too, so each key setting
            ' is refreshed whenever any key property changes.
            k.SendMainFunctionKeys = m_SendMainFunctionKeys
            k.UseLabels = m_UseLabels
        Next
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' True folds the keyboard into the single toggle key that covers it.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property Toggled() As Boolean
        Get
            Return m_Toggled
        End Get
        Set(ByVal value As Boolean)
            m_Toggled = value
            ' TBALL holds all the rows. Hiding it and showing pcMin replaces the whole keyboard
            ' with the single folded key.
            TBALL.Visible = Not value
            pcMin.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Shows or hides only the toggle key. Folding is done through Toggled.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowToggle() As Boolean
        Get
            Return m_ShowToggle
        End Get
        Set(ByVal value As Boolean)
            m_ShowToggle = value
            btnToggle.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' The Enter key's visibility is tied straight to this value. The same holds for the next three
    ''' Show properties and their keys.
    ''' </summary>
    <DefaultValue(True)> _
    Public Property ShowEnter() As Boolean
        Get
            Return m_ShowEnter
        End Get
        Set(ByVal value As Boolean)
            m_ShowEnter = value
            btnEnter.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowEscape() As Boolean
        Get
            Return m_ShowEscape
        End Get
        Set(ByVal value As Boolean)
            m_ShowEscape = value
            btnEsc.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowCaps() As Boolean
        Get
            Return m_ShowCaps
        End Get
        Set(ByVal value As Boolean)
            m_ShowCaps = value
            btnCaps.Visible = value
        End Set
    End Property

    <DefaultValue(True)> _
    Public Property ShowShift() As Boolean
        Get
            Return m_ShowShift
        End Get
        Set(ByVal value As Boolean)
            m_ShowShift = value
            btnShift.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Only the value is stored. Nothing else in this class reads it.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property ShowColorChanger() As Boolean
        Get
            Return m_ShowColorChanger
        End Get
        Set(ByVal value As Boolean)
            m_ShowColorChanger = value
        End Set
    End Property

    ''' <summary>
    ''' Keys type into the focused gLabel (SendToLabel) instead of sending keystrokes.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property UseLabels() As Boolean
        Get
            ' Stored here and passed to each key by ApplyKeyColors.
            Return m_UseLabels
        End Get
        Set(ByVal value As Boolean)
            m_UseLabels = value
            ' ApplyKeyColors is the single routine that copies keyboard settings onto every key,
            ' which is why a non-colour setting calls it.
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' Enter and Esc send their keystrokes too.
    ''' </summary>
    <DefaultValue(False)> _
    Public Property SendMainFunctionKeys() As Boolean
        Get
            Return m_SendMainFunctionKeys
        End Get
        Set(ByVal value As Boolean)
            m_SendMainFunctionKeys = value
            ApplyKeyColors()
        End Set
    End Property

    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property ColorStyle() As FadedColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_ColorStyle = value
            ' Unlike the colour setters, this loop writes straight to the keys and does not run
            ' ApplyKeyColors. It uses m_BtnCtls without a Nothing check.
            For Each k As KeyBoatdButton In m_BtnCtls
                If Not k.IsFunctionKey Then k.FadeApperance.ColorStyle = value
            Next
            ' Raised after the keys have taken the new style, so handlers see the updated keys.
            RaiseEvent KeyBoardColorChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property FunctionsColorStyle() As FadedColorStyle
        Get
            Return m_FunctionColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_FunctionColorStyle = value
            ' The mirror of ColorStyle: only keys with IsFunctionKey get this style. The toggle
            ' key, which takes the function colours in KeyColors, keeps its style unless it is
            ' itself marked as a function key.
            For Each k As KeyBoatdButton In m_BtnCtls
                If k.IsFunctionKey Then k.FadeApperance.ColorStyle = value
            Next
            RaiseEvent KeyBoardColorChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>
    ''' Lacks a DefaultValue, like the other colour properties here, so it starts as Color.Empty and
    ''' leaves the keys' own colours until it is set.
    ''' </summary>
    Public Property KeysBackColor() As Color
        Get
            Return m_KeysBackColor
        End Get
        Set(ByVal value As Color)
            m_KeysBackColor = value
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysBackColor2() As Color
        Get
            Return m_KeysBackColor2
        End Get
        Set(ByVal value As Color)
            m_KeysBackColor2 = value
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' Applies only to the Caps and Shift keys while their flag is on, replacing their first back
    ''' colour.
    ''' </summary>
    Public Property KeysCheckedColor() As Color
        Get
            Return m_KeysCheckedColor
        End Get
        Set(ByVal value As Color)
            m_KeysCheckedColor = value
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' The colour for Caps and Shift while their flag is off. It is repainted after every key press
    ''' because Key_MouseUp calls ApplyKeyColors.
    ''' </summary>
    Public Property KeysUnCheckedColor() As Color
        Get
            Return m_KeysUnCheckedColor
        End Get
        Set(ByVal value As Color)
            m_KeysUnCheckedColor = value
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' Only a non-empty fore colour is written to the keys.
    ''' </summary>
    Public Property KeysForeColor() As Color
        Get
            Return m_KeysForeColor
        End Get
        Set(ByVal value As Color)
            m_KeysForeColor = value
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' Used instead of KeysBackColor for function keys and the toggle key, and never made
    ''' transparent.
    ''' </summary>
    Public Property KeysFunctionColor1() As Color
        Get
            Return m_KeysFunctionColor1
        End Get
        Set(ByVal value As Color)
            m_KeysFunctionColor1 = value
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysFunctionColor2() As Color
        Get
            Return m_KeysFunctionColor2
        End Get
        Set(ByVal value As Color)
            m_KeysFunctionColor2 = value
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' Read as a percent taken off the alpha of ordinary keys, e.g. 25 caps their alpha at 191.
    ''' </summary>
    <DefaultValue(0)> _
    Public Property KeysTransparentPercentage() As Integer
        Get
            Return m_KeysTransparentPercentage
        End Get
        Set(ByVal value As Integer)
            m_KeysTransparentPercentage = value
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' Nothing leaves each key's font as it is; a font that is set is given to every key.
    ''' </summary>
    Public Property KeysFont() As Font
        Get
            Return m_KeysFont
        End Get
        Set(ByVal value As Font)
            m_KeysFont = value
            ApplyKeyColors()
        End Set
    End Property

#End Region

End Class
