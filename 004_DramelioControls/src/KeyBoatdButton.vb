' Implements an on-screen keyboard key as a button. The key's identity is taken from its Text or
' Tag and resolved into a Keys value, which is cached until the text changes. A click fires on
' mouse-up and toggles or clears the Checked state, and shift keys also get a pressed look. The
' click then either hands the key to a label or text box through gLabel, GATextBox and KeyTarget,
' or types it into the focused window with SendKeys. Moving the mouse onto a key raises
' ActiveControlChanged, carrying a KeyBoardClickedEventArgs snapshot of the key code and the
' stored active control.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class KeyBoatdButton : Inherits GAButton


#Region " Properties "
#Region " Initializers "



    ''' <summary>
    ''' -1 marks a key code not yet resolved; KeyCode fills it lazily and TextChanged resets it. It
    ''' also stays -1 when the text matches no rule, so such keys report Keys.None and are resolved
    ''' again on every read.
    ''' </summary>
    Private m_KeyCode As Integer = -1
    Private m_UseLabels As Boolean = False
    Private m_IsChecked As Boolean
    ''' <summary>
    ''' The three keyword lists are Friend so code in the same assembly can assign its own list; the
    ''' matching properties build the defaults only while a field is Nothing.
    ''' </summary>
    Friend m_FunctionKeyWords As ArrayList
    Friend m_EnterKeyWords As ArrayList
    Friend m_CancelKeyWords As ArrayList
    Private m_KeyPadStyle As gKeyPad.ControlAttachType

    ''' <summary>
    ''' While False, the Enter, cancel and esc keys send nothing through SendKeys.
    ''' </summary>
    Private m_SendMainFunctionKeys As Boolean = False
    ''' <summary>
    ''' Set only by SetActiveControl; exposed through ActiveControl and copied into event args.
    ''' </summary>
    Private m_CurControl As Control

    Public Sub New()
        FadeApperance.IsFaded = True
    End Sub



#End Region
#End Region

#Region " Overrides "


    Protected Overrides ReadOnly Property DefaultMargin() As System.Windows.Forms.Padding
        Get
            Return MyBase.DefaultMargin
        End Get
    End Property

    ''' <summary>
    ''' 32 is ContentAlignment.MiddleCenter, the alignment TextChanged gives ordinary keys.
    ''' </summary>
    <DefaultValue(GetType(System.Drawing.ContentAlignment), "32")>
    Public Shadows Property TextAlign() As System.Drawing.ContentAlignment
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As System.Drawing.ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property


    ''' <summary>
    ''' No focus rectangle is drawn on keys.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowFocusCues() As Boolean
        Get
            Return False
        End Get
    End Property

#End Region

#Region " Readonly Properties "

    ''' <summary> Returns the KeyCode of the button Once Button TextChanged Refresh(typically on_textchanged) </summary>
    ''' <remarks> I get the button keyboard code from a function that maps keywords .. Please check my Helper Function below.</remarks>
    <Browsable(False)>
    Public ReadOnly Property KeyCode() As Keys
        Get
            ' Resolve only when not cached; Text is lower-cased and trimmed, and Tag stands in
            ' only when Text is empty.
            If m_KeyCode = -1 Then
                Dim Text As String = Me.Text.ToLower.Trim
                If (Me.Text = "" AndAlso Not Tag Is Nothing) Then
                    Text = Me.Tag.ToString.ToLower.Trim
                End If
                ' Function keys map by keyword; those with no case here, such as caps, clear or
                ' cancel, leave the code at -1.
                If Me.IsFunctionKey Then
                    ' Enter keywords are checked before the Select, so a replaced EnterKeyWords
                    ' list still maps to Keys.Enter.
                    If Me.EnterKeywords.Contains(Text) Then
                        m_KeyCode = Keys.Enter
                    Else
                        Select Case Text
                            Case "esc"
                                m_KeyCode = Keys.Escape
                            Case "enter"
                                m_KeyCode = Keys.Enter
                            Case "shift"
                                ' Shift and Alt use the modifier flags Keys.Shift and
                                ' Keys.Alt, not ShiftKey or Menu. PerformClick compares
                                ' against Keys.Shift, so changing this value stops the
                                ' shift toggle look.
                                m_KeyCode = Keys.Shift
                            Case "alt"
                                m_KeyCode = Keys.Alt
                            Case "ctrl"
                                m_KeyCode = Keys.ControlKey
                            Case "space"
                                m_KeyCode = Keys.Space
                            Case "bspace", "bk"
                                m_KeyCode = Keys.Back
                            Case "tab"
                                m_KeyCode = Keys.Tab
                        End Select

                    End If
                ElseIf Me.IsNumricKey Then
                    ' Keys.D0 is 48, so the text "7" gives 7 + 48 = 55, which is Keys.D7. Val
                    ' reads the raw Text, not the lower-cased copy.
                    m_KeyCode = CInt(Val(Me.Text) + Keys.D0)
                Else
                    ' Any other key is resolved by GeneralFunctions from the raw Text, or from the
                    ' trimmed Tag when Text is empty.
                    m_KeyCode = GeneralFunctions.GetKyesEnumValue(If(Me.Text = "" AndAlso Not Tag Is Nothing, Me.Tag.ToString.Trim, Me.Text))
                End If
                ' Repaint so anything drawn from the new code is refreshed.
                Me.Invalidate() ' Force Refresh
            End If
            If m_KeyCode = -1 Then Return Keys.None
            Return CType(m_KeyCode, System.Windows.Forms.Keys)

        End Get
    End Property

    <DefaultValue(GetType(Boolean), "False")>
    Public Property UseLabels() As Boolean
        Get
            Return m_UseLabels
        End Get
        Set(ByVal value As Boolean)
            If m_UseLabels = value Then Exit Property
            m_UseLabels = value
        End Set
    End Property

    <DefaultValue(GetType(Boolean), "False")>
    Public Property Checked() As Boolean
        Get
            Return m_IsChecked
        End Get
        Set(ByVal value As Boolean)
            m_IsChecked = value
        End Set
    End Property

    <Browsable(False)>
    Public ReadOnly Property CheckOnClick() As Boolean
        Get
            ' Toggle keys are found by substring, so "lshift" or "rctrl" also counts. A
            ' non-Nothing Tag always replaces Text here, even when Text is set, unlike KeyCode.
            Dim Text As String = Me.Text.ToLower.Trim
            If (Not Tag Is Nothing) Then
                Text = Me.Tag.ToString.Trim.ToLower
            End If
            If Text.IndexOf("shift") > -1 Or Text.IndexOf("caps") > -1 Then Return True
            If Text.IndexOf("alt") > -1 Or Text.IndexOf("ctrl") > -1 Then Return True
            Return False
        End Get
    End Property

    Friend ReadOnly Property FunctionKeyWords() As ArrayList
        Get
            If m_FunctionKeyWords Is Nothing Then
                m_FunctionKeyWords = New ArrayList
                m_FunctionKeyWords.AddRange(New String() {"cancel", "shift", "space", "caps", "alt", "ctrl", "bspace", "tab", "esc", "enter", "bk", "clear"})
            End If
            Return m_FunctionKeyWords
        End Get
    End Property

    Friend ReadOnly Property EnterKeywords() As ArrayList
        Get
            If m_EnterKeyWords Is Nothing Then
                m_EnterKeyWords = New ArrayList
                m_EnterKeyWords.AddRange(New String() {"enter"})
            End If
            Return m_EnterKeyWords
        End Get
    End Property
    Friend ReadOnly Property CancelKeywords() As ArrayList
        Get
            If m_CancelKeyWords Is Nothing Then
                m_CancelKeyWords = New ArrayList
                m_CancelKeyWords.AddRange(New String() {"cancel"})
            End If
            Return m_CancelKeyWords
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property IsFunctionKey() As Boolean
        Get
            ' Raw Text (or Tag) is tested case-sensitively against all three lists, then the
            ' lower-cased trimmed name only against FunctionKeyWords, so "Shift" is caught by the
            ' last test.
            Dim Text As String = Me.Text
            Dim btnName As String = Me.Text.ToLower.Trim
            If Not Tag Is Nothing Then
                btnName = Me.Tag.ToString.Trim.ToLower
                Text = Me.Tag.ToString
            End If
            If FunctionKeyWords.Contains(Text) = True Then
                Return True
            ElseIf EnterKeywords.Contains(Text) = True Then
                Return True
            ElseIf CancelKeywords.Contains(Text) = True Then
                Return True
            ElseIf FunctionKeyWords.Contains(btnName) = True Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property IsNumricKey() As Boolean
        Get
            Dim Text As String = Me.Text.ToLower.Trim()
            Try
                ' A lone ampersand is rejected before Val sees it.
                If Text = "&" Then Return False
                ' Val reads leading digits, so "5" and "5a" both count as numeric; "0" needs its
                ' own test because Val also returns 0 for non-numeric text.
                If Val(Text) > 0 Then
                    Return True
                ElseIf Text = "0" Then
                    Return True
                End If
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property


#End Region

#Region " Helper Functions "

    ''' <summary>
    ''' A key fires on release; PerformClick runs before the base handler.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal mevent As System.Windows.Forms.MouseEventArgs)
        PerformClick()
        MyBase.OnMouseUp(mevent)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Descends through each container's ActiveControl until it reaches a control that is not a
    ''' container; if a container has no active control, Nothing is returned.
    ''' </summary>
    Private Function GetActiveControl(ByVal Ctl As Control) As Control
        If TypeOf Ctl Is IContainerControl Then
            Ctl = CType(Ctl, System.Windows.Forms.IContainerControl).ActiveControl
            Return GetActiveControl(Ctl)
        ElseIf TypeOf Ctl Is UserControl Then
            Return CType(Ctl, UserControl).ActiveControl
        Else
            Return Ctl
        End If
    End Function

    ''' <summary>
    ''' Starts from the form's active control and, when that has children, drills down to the
    ''' innermost focused control; an exception leaves the form-level control in place.
    ''' </summary>
    Private Sub SetActiveControl()
        m_CurControl = FindForm.ActiveControl
        If m_CurControl Is Nothing Then
            Exit Sub
        End If
        If m_CurControl.HasChildren Then

            Try
                m_CurControl = GetActiveControl(m_CurControl)
            Catch ex As Exception

            End Try
        End If
    End Sub


#End Region

#Region " Methods "

    ''' <summary>
    ''' Attached mode is handled separately in PerformClick; any other value sends the key to labels
    ''' or falls through to SendKeys.
    ''' </summary>
    <DefaultValue(GetType(gKeyPad.ControlAttachType), "0")>
    Public Property Style() As gKeyPad.ControlAttachType
        Get
            Return Me.m_KeyPadStyle
        End Get
        Set(value As gKeyPad.ControlAttachType)
            m_KeyPadStyle = value
        End Set
    End Property


    Public Overloads Sub PerformClick()
        ' Each shift click alternates Padding between (4,4,1,1) and (2,2,2,2), using Top = 4 as
        ' the pressed marker. Both branches swap BackColor with BackColorDark, so two clicks
        ' restore the original look.
        If KeyCode = Keys.Shift Then
            Dim BackColor = FadeApperance.BackColor
            Dim BackColorDark = FadeApperance.BackColorDark
            If Padding.Top <> 4 Then
                Padding = New System.Windows.Forms.Padding(4, 4, 1, 1)
                FadeApperance.BackColorDark = BackColor
                FadeApperance.BackColor = BackColorDark
            Else
                Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
                FadeApperance.BackColorDark = BackColor
                FadeApperance.BackColor = BackColorDark
            End If
        End If
        ' Toggle keys flip Checked; every other key clears it.
        If Me.CheckOnClick Then
            m_IsChecked = Not m_IsChecked
        Else
            m_IsChecked = False
        End If

        ' A non-empty Tag overrides Text for the keyword tests below, but the character path
        ' further down still uses Me.Text.
        Dim Text As String = Me.Text.ToString.Trim.ToLower
        If (Not Me.Tag Is Nothing AndAlso Me.Tag.ToString <> "") Then
            Text = Me.Tag.ToString.Trim.ToLower
        End If
        ' In Attached style the key goes to the text box or label; one that it typed stops
        ' here, and only the others (Clear, Enter, Escape, the modifiers) continue to SendKeys
        ' below. Otherwise, labels receive the key and nothing is sent as a keystroke.
        If Style = gKeyPad.ControlAttachType.Attached Then
            If UseLabels Then
                gLabel.SendToLabel(Me, Me.KeyCode)
            Else
                GATextBox.SendToTextBox(Me, Me.KeyCode)
            End If
            ' If the focused control is not of the target type, the key falls through to SendKeys
            ' even in Attached mode.
            If (Me.KeyCode = Keys.Back OrElse KeyTarget.KeyText(Me, Me.KeyCode) <> "") AndAlso If(UseLabels, TypeOf KeyTarget.FocusedControl(Me) Is gLabel, TypeOf KeyTarget.FocusedControl(Me) Is GATextBox) Then Exit Sub

        Else
            If UseLabels Then
                gLabel.SendToLabel(Me, Me.KeyCode)
                Exit Sub
            End If
        End If

        ' Enter and cancel keywords stop here whether or not anything was sent.
        If EnterKeywords.Contains(Text) Then
            If m_SendMainFunctionKeys Then SendKeys.Send("{ENTER}")
            Exit Sub
        End If
        If CancelKeywords.Contains(Text) Then
            If m_SendMainFunctionKeys Then SendKeys.Send("{ESC}")
            Exit Sub
        End If
        ' In SendKeys syntax + is Shift, ^ is Ctrl and % is Alt. Caps sends nothing; its only
        ' effect is the Checked toggle above.
        Select Case Text
            Case "shift"
                SendKeys.Send("+")
            Case "space"
                SendKeys.Send(" ")
            Case "caps"
            Case "clear"
                ' Clear moves to the start, Shift+End selects to the end, and Ctrl+Delete removes
                ' the selection.
                SendKeys.Send("{HOME}")
                SendKeys.Send("+{END}")
                SendKeys.Send("^{DELETE}")
            Case "alt"
                SendKeys.Send("%")
            Case "ctrl"
                SendKeys.Send("^")
            Case "bspace", "bk"
                SendKeys.Send("{BS}")
            Case "enter"
            Case "esc", "cancel"
                ' Esc reaches this case; enter and cancel have already exited above unless their
                ' keyword lists were replaced.
                If m_SendMainFunctionKeys Then SendKeys.Send("{ESC}")
            Case Else
                If IsNumricKey Then
                    ' The parsed number is sent, so the text "5a" types only "5".
                    SendKeys.Send(CStr(Val(Me.Text)))
                Else
                    Dim Shifter As String = "+"

                    ''Shift is a little screw I had to change its value to "+"
                    ''to be passed to Sendkeys so I used temp variable here
                    Dim Txt As String = Me.Text

                    ' Matching is on the exact, untrimmed Text. Shifted symbols are sent as Shift
                    ' plus the base key; for example "(" becomes Shift+9, which gives the symbol
                    ' on a US layout.
                    Select Case Me.Text
                        Case "+"
                            Txt = Shifter & "{=}"
                        Case "("
                            Txt = Shifter & "{9}"
                        Case ")"
                            Txt = Shifter & "{0}"
                        Case "&"
                            Txt = Shifter & "{7}"
                        Case "@"
                            Txt = Shifter & "{2}"
                        ' These characters have special meaning to SendKeys (~ stands for Enter),
                        ' so wrapping them in braces makes it type them literally.
                        Case "%", "^", "~", "{", "}"
                            Txt = "{" & Me.Text & "}"
                    End Select
                    SendKeys.Send(Txt)
                End If
        End Select
    End Sub

    <DefaultValue(GetType(Boolean), "False")>
    Public Property SendMainFunctionKeys() As Boolean
        Get
            Return m_SendMainFunctionKeys
        End Get
        Set(value As Boolean)
            m_SendMainFunctionKeys = value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' The event args read KeyCode and m_CurControl at this moment, so handlers see the stored
    ''' control, which stays Nothing until SetActiveControl runs.
    ''' </summary>
    Private Sub KeyBoatdButton_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        RaiseEvent ActiveControlChanged(Me, New KeyBoardClickedEventArgs(Me))
    End Sub
    Public ReadOnly Property ActiveControl As Control
        Get
            Return m_CurControl
        End Get
    End Property


    Public Event ActiveControlChanged(sender As Object, e As KeyBoardClickedEventArgs)

    ''' <summary>
    ''' Clear the cache and read KeyCode once to resolve it again. Escape and Enter keys get side
    ''' alignments; for other keys ImageAlign is left as it was.
    ''' </summary>
    Private Sub KeyBoatdButton_TextChanged(sender As Object, e As System.EventArgs) Handles Me.TextChanged
        m_KeyCode = -1
        Dim Code As Integer = KeyCode
        If KeyCode = Keys.Escape Then
            TextAlign = ContentAlignment.MiddleRight
            ImageAlign = ContentAlignment.MiddleCenter
        ElseIf KeyCode = Keys.Enter Then
            TextAlign = ContentAlignment.MiddleLeft
            ImageAlign = ContentAlignment.MiddleRight
        Else
            TextAlign = ContentAlignment.MiddleCenter
        End If
    End Sub
End Class

''' <summary>
''' A snapshot of a key taken at construction: KeyCode and ActiveControl keep their values from that
''' moment, while KeyButton refers to the live button. Reading KeyCode in the constructor may
''' trigger its first resolution.
''' </summary>
Public Class KeyBoardClickedEventArgs : Inherits EventArgs

    Dim m_KeyValue As Keys
    Dim m_KeyBtn As KeyBoatdButton
    Private m_ActiveControl As Control

    Public Sub New(ByVal key As KeyBoatdButton)
        m_KeyValue = key.KeyCode
        m_ActiveControl = key.ActiveControl
        m_KeyBtn = key
    End Sub

    Public ReadOnly Property ActiveControl As Control
        Get
            Return m_ActiveControl
        End Get
    End Property

    Public ReadOnly Property KeyCode As Keys
        Get
            Return m_KeyValue
        End Get
    End Property
    Public ReadOnly Property KeyButton As KeyBoatdButton
        Get
            Return m_KeyBtn
        End Get
    End Property

End Class
