<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class gKeyBoard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Runs on every Dispose call, whether explicit or from the finalizer.
        Try
            ' The disposing flag is False when called from the finalizer, when other managed
            ' objects must not be touched, so the container is disposed only on an explicit
            ' Dispose. components stays Nothing until the designer adds a component that needs it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' MyBase.Dispose sits in Finally so the base control is still disposed even when
            ' disposing the component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Being WithEvents, each key field moves any Handles-clause handlers to whatever button is
    ''' assigned to it. Replacing a key through its field keeps those handlers, but a button added
    ''' straight to a row panel gets none.
    ''' </summary>
    Friend WithEvents Button8 As gKeyboardButton
    Friend WithEvents btn0 As gKeyboardButton
    Friend WithEvents btn1 As gKeyboardButton
    Friend WithEvents btn2 As gKeyboardButton
    Friend WithEvents btn3 As gKeyboardButton
    Friend WithEvents btn4 As gKeyboardButton
    Friend WithEvents btn5 As gKeyboardButton
    Friend WithEvents btn6 As gKeyboardButton
    Friend WithEvents btn7 As gKeyboardButton
    Friend WithEvents btn9 As gKeyboardButton
    Friend WithEvents btn8 As gKeyboardButton
    Friend WithEvents tblRow1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tbRow2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnU As gKeyboardButton
    Friend WithEvents btnY As gKeyboardButton
    Friend WithEvents Button14 As gKeyboardButton
    Friend WithEvents btnP As gKeyboardButton
    Friend WithEvents btnO As gKeyboardButton
    Friend WithEvents btnW As gKeyboardButton
    Friend WithEvents btnQ As gKeyboardButton
    Friend WithEvents btnTab As gKeyboardButton
    Friend WithEvents btnT As gKeyboardButton
    Friend WithEvents btnR As gKeyboardButton
    Friend WithEvents btnE As gKeyboardButton
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button34 As gKeyboardButton
    Friend WithEvents Button35 As gKeyboardButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button23 As gKeyboardButton
    Friend WithEvents Button24 As gKeyboardButton
    Friend WithEvents tbRow5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAlt As gKeyboardButton
    Friend WithEvents btnSpace As gKeyboardButton
    Friend WithEvents btnCtrl As gKeyboardButton
    Friend WithEvents tbRow4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnM As gKeyboardButton
    Friend WithEvents btnN As gKeyboardButton
    Friend WithEvents Button42 As gKeyboardButton
    Friend WithEvents Button43 As gKeyboardButton
    Friend WithEvents Button44 As gKeyboardButton
    Friend WithEvents btnB As gKeyboardButton
    Friend WithEvents btnZ As gKeyboardButton
    Friend WithEvents btnShift As gKeyboardButton
    Friend WithEvents btnX As gKeyboardButton
    Friend WithEvents btnV As gKeyboardButton
    Friend WithEvents btnC As gKeyboardButton
    Friend WithEvents tbRow3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnH As gKeyboardButton
    Friend WithEvents btnJ As gKeyboardButton
    Friend WithEvents btnL As gKeyboardButton
    Friend WithEvents btnK As gKeyboardButton
    Friend WithEvents btnG As gKeyboardButton
    Friend WithEvents btnCaps As gKeyboardButton
    Friend WithEvents btnF As gKeyboardButton
    Friend WithEvents btnKepP As gKeyboardButton
    Friend WithEvents Button33 As gKeyboardButton
    Friend WithEvents Button36 As gKeyboardButton
    Friend WithEvents btnA As gKeyboardButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button38 As gKeyboardButton
    Friend WithEvents TBALL As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button39 As gKeyboardButton
    Friend WithEvents KeyBoatdButton2 As gKeyboardButton
    Friend WithEvents btnEnter As gKeyboardButton
    Friend WithEvents btnBackSpace As gKeyboardButton
    Friend WithEvents btnArrow As gKeyboardButton
    Friend WithEvents btnEsc As gKeyboardButton
    Friend WithEvents btnToggle As gKeyboardButton
    ''' <summary>
    ''' pcMin sits in Controls beside TBALL, and both are docked Fill. The Toggled setter makes
    ''' exactly one of them visible, so each takes the whole control in turn. Its Tag "Toggler"
    ''' matches the one given to btnToggle.
    ''' </summary>
    Friend WithEvents pcMin As gKeyboardButton

    ''' <summary>
    ''' Both flags start False, so the keyboard begins unshifted with Caps off.
    ''' </summary>
    Private m_Caps As Boolean
    ''' <summary>
    ''' Shift is held beside Caps rather than folded into it, because the letter case is worked out
    ''' from both together (m_Caps Xor m_Shift) and both are passed to KeyBoard.PressKey and
    ''' KeyBoard.KeyColors.
    ''' </summary>
    Private m_Shift As Boolean
    ''' <summary>
    ''' Raised only from Key_MouseUp, after Toggled has already been flipped, so handlers read the
    ''' new state.
    ''' </summary>
    Public Event ToggleClicked As ToggleClickedEventHandler
    ''' <summary>
    ''' Raised only by the ColorStyle and FunctionsColorStyle setters; the colour, font and
    ''' transparency setters below change the keys without raising it.
    ''' </summary>
    Public Event KeyBoardColorChanged As KeyBoardColorChangedEventHandler
    Private m_ShowToggle As Boolean
    Private m_ShowAltCtrl As Boolean
    Private m_UseLabels As Boolean
    Private m_ShowEnter As Boolean
    Private m_ShowColorChanger As Boolean
    Private m_ShowEscape As Boolean
    Private m_MiddleButons As Control.ControlCollection
    Private m_IsShift As Boolean
    ''' <summary>
    ''' Filled once in the constructor and never refilled. Every per-key loop in this class walks
    ''' this array, so a key created later is not coloured, styled or handled here.
    ''' </summary>
    Private m_BtnCtls() As Control
    ''' <summary>
    ''' Drawing.Color is a structure, so these colours start as Color.Empty, not Nothing, until they
    ''' are set.
    ''' </summary>
    Private m_KeysBackColor As Drawing.Color
    Private m_KeysForeColor As Drawing.Color
    Private m_KeysBackColor2 As Drawing.Color
    Private m_KeysCheckedColor As Drawing.Color
    Private m_KeysUnCheckedColor As Drawing.Color
    Private m_KeysFunctionColor1 As Drawing.Color
    Private m_KeysFunctionColor2 As Drawing.Color
    ''' <summary>
    ''' This Integer starts at 0 until assigned.
    ''' </summary>
    Private m_KeysTransparentPercentage As Integer
    Private m_ColorStyle As FadedColorStyle
    Private m_FunctionColorStyle As FadedColorStyle
    ''' <summary>
    ''' Relayed from each key by Key_ActiveControlChanged with this keyboard as sender and the key's
    ''' own event args passed on unchanged.
    ''' </summary>
    Public Event ActiveControlChanged As ActiveControlChangedEventHandler
    Private m_SendMainFunctionKeys As Boolean
    ''' <summary>
    ''' The font starts as Nothing until one is assigned.
    ''' </summary>
    Private m_KeysFont As Drawing.Font

    ''' <summary>
    ''' Unlike the other key events, this is raised with the pressed key as sender, not the
    ''' keyboard.
    ''' </summary>
    Public Event KeyClicked As KeyClickedEventHandler
    Public Event KeyNumricClicked As KeyNumricClickedEventHandler
    Public Event KeyFunctionClicked As KeyFunctionClickedEventHandler
    ''' <summary>
    ''' This style number starts at 0 until assigned.
    ''' </summary>
    Private crStyle As Integer
    Private m_Toggled As Boolean
#Region " Keys "

    ''' <summary>
    ''' Lays the keys out in five rows like KeyBoard: digits, three letter rows with Caps, Enter
    ''' and Shift, then the toggle key, Ctrl, Space and Alt; pcMin covers the whole keyboard while
    ''' it is folded.
    ''' </summary>
    Private Sub InitializeComponent()
        SuspendLayout()
        TBALL = New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 5}
        Dim rows As String()() = {
            New String() {"Esc", "1", "2", "3", "4", "5", "6", "7", "8", "9", "0", "=", "BK"},
            New String() {"Q", "W", "E", "R", "T", "Y", "U", "I", "O", "P", "[", "]"},
            New String() {"Caps", "A", "S", "D", "F", "G", "H", "J", "K", "L", ";", "Enter"},
            New String() {"Shift", "Z", "X", "C", "V", "B", "N", "M", ".", "/", "\"},
            New String() {"Toggler", "Ctrl", "Space", "Alt"}}
        For r As Integer = 0 To rows.Length - 1
            TBALL.RowStyles.Add(New RowStyle(SizeType.Percent, 20.0F))
            Dim row As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = rows(r).Length, .RowCount = 1, .Margin = New Padding(0)}
            For c As Integer = 0 To rows(r).Length - 1
                Dim cap As String = rows(r)(c)
                row.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, If(cap = "Space", 60.0F, 10.0F)))
                Dim k As New gKeyboardButton With {.Dock = DockStyle.Fill, .Margin = New Padding(1), .RenderType = ButtonRenderType.Fade}
                If cap = "Esc" OrElse cap = "BK" OrElse cap = "Toggler" Then k.Tag = cap Else k.Text = cap
                Select Case cap
                    Case "Esc" : btnEsc = k
                    Case "BK" : btnBackSpace = k
                    Case "Caps" : btnCaps = k
                    Case "Enter" : btnEnter = k
                    Case "Shift" : btnShift = k
                    Case "Space" : btnSpace = k
                    Case "Toggler" : btnToggle = k
                End Select
                row.Controls.Add(k, c, 0)
            Next
            TBALL.Controls.Add(row, 0, r)
        Next
        pcMin = New gKeyboardButton With {.Dock = DockStyle.Fill, .Tag = "Toggler"}
        Controls.Add(TBALL)
        Controls.Add(pcMin)
        Size = New Size(904, 212)
        ResumeLayout(False)
    End Sub

    Public Sub New()
        InitializeComponent()
        ' Every loop over this array reads each element as gKeyboardButton, so anything else
        ' placed in it would throw InvalidCastException there.
        m_BtnCtls = KeyBoard.CollectKeys(Of gKeyboardButton)(Me)
        For Each k As gKeyboardButton In m_BtnCtls
            ' Handlers are attached with AddHandler on the key objects that exist now. A key later
            ' swapped in through its field is not in m_BtnCtls and gets neither of these handlers.
            AddHandler k.MouseUp, AddressOf Key_MouseUp
            AddHandler k.ActiveControlChanged, AddressOf Key_ActiveControlChanged
        Next
        ' Only the fields are set, not the properties, so btnToggle and btnEnter are left visible
        ' as created. The getters then agree with DefaultValue(True).
        m_ShowToggle = True : m_ShowEnter = True
        ' Starts unfolded, matching m_Toggled's initial False, without going through the Toggled
        ' setter; TBALL is already visible.
        pcMin.Visible = False
        ' The case flag is Caps Xor Shift. With Caps True and Shift False it is True; with both
        ' True they cancel to False. Here both start False, so the flag is False.
        KeyBoard.SetLetterCase(m_BtnCtls, m_Caps Xor m_Shift)
    End Sub

    ''' <summary>
    ''' A key's mouse-up (after gKeyboardButton.OnMouseUp): KeyBoard.PressKey, the keys' colours,
    ''' then the click is reported; KeyClicked comes from the key itself, whose KeyCode its handlers read.
    ''' </summary>
    Private Sub Key_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' DirectCast throws if sender is not a gKeyboardButton; this handler is only attached to
        ' keys from m_BtnCtls.
        Dim k As gKeyboardButton = DirectCast(sender, gKeyboardButton)
        ' PressKey gets the key, the whole key array and both case flags; a True result is treated
        ' as a toggle press.
        If KeyBoard.PressKey(k, m_BtnCtls, m_Caps, m_Shift) Then
            ' Goes through the property so TBALL and pcMin swap visibility along with the flag.
            Toggled = Not Toggled
            RaiseEvent ToggleClicked(Me, EventArgs.Empty)
        End If
        ' Colours are reapplied after every press because KeyColors takes m_Caps and m_Shift, so a
        ' Caps or Shift press can change how keys are coloured.
        ApplyKeyColors()
        Dim args As New KeyBoardButtonClickedEventArgs(k)
        ' The numeric test comes first, so a key that reports both numeric and function raises
        ' only KeyNumricClicked. A key that is neither raises only KeyClicked below.
        If k.IsNumricKey Then
            RaiseEvent KeyNumricClicked(Me, args)
        ElseIf k.IsFunctionKey Then
            RaiseEvent KeyFunctionClicked(Me, args)
        End If
        ' Raised for every key, after any of the specific events above, sharing the same args
        ' instance.
        RaiseEvent KeyClicked(k, args)
    End Sub

    Private Sub Key_ActiveControlChanged(ByVal sender As Object, ByVal e As KeyBoardButtonClickedEventArgs)
        RaiseEvent ActiveControlChanged(Me, e)
    End Sub

    ''' <summary>
    ''' Gives the keys the keyboard's colours (KeyBoard.KeyColors), fore colour and font.
    ''' </summary>
    Private Sub ApplyKeyColors()
        ' Guards against calls made before the constructor has filled m_BtnCtls.
        If m_BtnCtls Is Nothing Then Return
        For Each k As gKeyboardButton In m_BtnCtls
            ' Each key gets its own pair of colours: KeyColors receives the key, whether it is a
            ' function key, both case flags, the transparency percentage and all six colour
            ' settings.
            Dim c As Color() = KeyBoard.KeyColors(k, k.IsFunctionKey, m_Caps, m_Shift, m_KeysTransparentPercentage, m_KeysBackColor, m_KeysBackColor2, _
                                                  m_KeysFunctionColor1, m_KeysFunctionColor2, m_KeysCheckedColor, m_KeysUnCheckedColor)
            ' An Empty first colour leaves the key's back colours untouched. Otherwise an Empty
            ' second colour gives a one-colour array, e.g. {Red}, and a set one gives a pair, e.g.
            ' {Red, Blue}.
            If Not c(0).IsEmpty Then k.Parameters.Colors.BackColors = If(c(1).IsEmpty, {c(0)}, {c(0), c(1)})
            ' Empty means leave the key's colour alone. Setting KeysForeColor back to Empty
            ' therefore keeps the last colour applied rather than restoring the original.
            If Not m_KeysForeColor.IsEmpty Then k.ForeColor = m_KeysForeColor
            ' The same Font object is assigned to every key, not a copy per key.
            If m_KeysFont IsNot Nothing Then k.Font = m_KeysFont
            ' These two flags are copied to every key on every call, unlike the colours above,
            ' which are skipped when Empty.
            k.SendMainFunctionKeys = m_SendMainFunctionKeys
            k.UseLabels = m_UseLabels
        Next
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' True folds the keyboard into the single toggle key that covers it.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property Toggled() As Boolean
        Get
            Return m_Toggled
        End Get
        Set(ByVal value As Boolean)
            ' The flag is stored before the panels are switched, so the getter already returns the
            ' new value.
            m_Toggled = value
            TBALL.Visible = Not value
            pcMin.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowToggle() As Boolean
        Get
            Return m_ShowToggle
        End Get
        Set(ByVal value As Boolean)
            m_ShowToggle = value
            ' Changes only the toggle key in the row. pcMin, which covers the folded keyboard, is
            ' unaffected.
            btnToggle.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowEnter() As Boolean
        Get
            Return m_ShowEnter
        End Get
        Set(ByVal value As Boolean)
            m_ShowEnter = value
            ' Hides only btnEnter.
            btnEnter.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(False)> _
    Public Property ShowColorChanger() As Boolean
        Get
            Return m_ShowColorChanger
        End Get
        Set(ByVal value As Boolean)
            ' The setter stores the flag without touching any key or raising an event.
            m_ShowColorChanger = value
        End Set
    End Property

    ''' <summary>
    ''' Enter and Esc send their keystrokes too.
    ''' </summary>
    <System.ComponentModel.DefaultValue(False)> _
    Public Property SendMainFunctionKeys() As Boolean
        Get
            Return m_SendMainFunctionKeys
        End Get
        Set(ByVal value As Boolean)
            m_SendMainFunctionKeys = value
            ' ApplyKeyColors is what copies the flag to each key, so the keys change at once.
            ApplyKeyColors()
        End Set
    End Property

    ''' <summary>
    ''' The "0" default stands for the enum member with value 0, which is what m_ColorStyle holds
    ''' before any assignment.
    ''' </summary>
    <System.ComponentModel.DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property ColorStyle() As FadedColorStyle
        Get
            Return m_ColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_ColorStyle = value
            ' Only non-function keys take this style; FunctionsColorStyle styles the rest, so the
            ' two settings never touch the same key.
            For Each k As gKeyboardButton In m_BtnCtls
                If Not k.IsFunctionKey Then k.Parameters.ColorStyle = value
            Next
            RaiseEvent KeyBoardColorChanged(Me, EventArgs.Empty)
        End Set
    End Property

    <System.ComponentModel.DefaultValue(GetType(FadedColorStyle), "0")> _
    Public Property FunctionsColorStyle() As FadedColorStyle
        Get
            Return m_FunctionColorStyle
        End Get
        Set(ByVal value As FadedColorStyle)
            m_FunctionColorStyle = value
            For Each k As gKeyboardButton In m_BtnCtls
                ' The mirror of ColorStyle's loop: only keys reporting IsFunctionKey are changed.
                If k.IsFunctionKey Then k.Parameters.ColorStyle = value
            Next
            RaiseEvent KeyBoardColorChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property KeysBackColor() As Color
        Get
            Return m_KeysBackColor
        End Get
        Set(ByVal value As Color)
            m_KeysBackColor = value
            ' Every colour setter re-colours all keys at once through ApplyKeyColors. A setting
            ' left Empty keeps its default meaning there, inside KeyColors.
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysBackColor2() As Color
        Get
            Return m_KeysBackColor2
        End Get
        Set(ByVal value As Color)
            m_KeysBackColor2 = value
            ' The second back colour only matters where KeyColors puts a value in the second slot,
            ' giving the keys a two-colour back.
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysCheckedColor() As Color
        Get
            Return m_KeysCheckedColor
        End Get
        Set(ByVal value As Color)
            m_KeysCheckedColor = value
            ' Passed to KeyColors with the case flags, so which keys show this colour can change
            ' after a Caps or Shift press.
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysUnCheckedColor() As Color
        Get
            Return m_KeysUnCheckedColor
        End Get
        Set(ByVal value As Color)
            m_KeysUnCheckedColor = value
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysForeColor() As Color
        Get
            Return m_KeysForeColor
        End Get
        Set(ByVal value As Color)
            m_KeysForeColor = value
            ApplyKeyColors()
        End Set
    End Property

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

    <System.ComponentModel.DefaultValue(0)> _
    Public Property KeysTransparentPercentage() As Integer
        Get
            Return m_KeysTransparentPercentage
        End Get
        Set(ByVal value As Integer)
            m_KeysTransparentPercentage = value
            ' The value is not range-checked here; it is handed to KeyColors for each key as
            ' given.
            ApplyKeyColors()
        End Set
    End Property

    Public Property KeysFont() As Font
        Get
            Return m_KeysFont
        End Get
        Set(ByVal value As Font)
            m_KeysFont = value
            ' Assigning Nothing leaves every key's current font in place, since ApplyKeyColors
            ' skips a Nothing font.
            ApplyKeyColors()
        End Set
    End Property

#End Region

End Class
