' A button for an on-screen keyboard. It turns its caption, or its Tag, into a Keys value and, on
' click, delivers that key either to a label or text box or to the focused window through
' SendKeys. KeyCode is worked out lazily from the text using the function, enter and cancel
' keyword lists and is cached in m_KeyCode. The TextChanged handler clears that cache and realigns
' the caption. A mouse-up calls PerformClick, which flips Checked for modifier keys and then
' branches on Style and UseLabels before falling through to the SendKeys mapping.
' SendMainFunctionKeys decides whether Enter and Escape are actually sent.
#Region " Imports "

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.Design

#End Region

#Region " gButton "

Public Class gKeyboardButton
    Inherits gButton


    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' -1 means "not computed yet". KeyCode fills it on first read and the TextChanged handler
    ''' resets it.
    ''' </summary>
    Private m_KeyCode As Integer = -1
    Private m_UseLabels As Boolean = False
    Private m_IsChecked As Boolean
    ''' <summary>
    ''' These three lists are created on first read by the matching properties below, and every
    ''' entry is lowercase.
    ''' </summary>
    Friend m_FunctionKeyWords As ArrayList
    Friend m_EnterKeyWords As ArrayList
    Friend m_CancelKeyWords As ArrayList
#Region " ctor() "

    Protected Overloads Overrides ReadOnly Property DefaultMargin() As Padding
        Get
            Return MyBase.DefaultMargin
        End Get
    End Property

    ''' <summary>
    ''' 32 is ContentAlignment.MiddleCenter, the same alignment the TextChanged handler gives
    ''' ordinary keys.
    ''' </summary>
    <DefaultValue(GetType(ContentAlignment), "32")> _
    Public Overloads Property TextAlign() As ContentAlignment
        Get
            Return MyBase.TextAlign
        End Get
        Set(ByVal value As ContentAlignment)
            MyBase.TextAlign = value
        End Set
    End Property

    Protected Overrides ReadOnly Property ShowFocusCues() As Boolean
        Get
            Return False
        End Get
    End Property

    <Browsable(False)> _
    Public Shadows ReadOnly Property KeyCode() As Windows.Forms.Keys
        Get
            ' Tag is used here only when Text is empty. For example, Text "Log In" trims and
            ' lowers to "log in", which is in EnterKeywords, so the result is Keys.Enter. Function
            ' words with no case below ("caps", "cancel", "clear") leave the cache at -1, so they
            ' are recomputed on every read.
            If (m_KeyCode = -1) Then
                Dim curText As String = Text.ToLower.Trim
                If Text = "" AndAlso Not Tag Is Nothing Then curText = Tag.ToString.ToLower.Trim
                If IsFunctionKey Then
                    If EnterKeywords.Contains(curText) Then
                        m_KeyCode = Keys.Enter
                    Else
                        Select Case curText
                            Case "esc"
                                m_KeyCode = Keys.Escape
                            Case "enter"
                                m_KeyCode = Keys.Enter
                            Case "shift"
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
                ElseIf IsNumricKey Then
                    ' This reads Text rather than the trimmed form. For example, "7" gives Val 7
                    ' plus Keys.D0 (48), which is 55, or Keys.D7.
                    m_KeyCode = Val(Text) + Keys.D0
                Else
                    m_KeyCode = GeneralFunctions.GetKyesEnumValue(curText)
                End If
                ' A repaint is requested whenever the code is recomputed.
                Invalidate()
                Return m_KeyCode
            Else
                Return m_KeyCode
            End If
        End Get
    End Property
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property UseLabels() As Boolean
        Get
            Return m_UseLabels
        End Get
        Set(ByVal value As Boolean)
            If m_UseLabels = value Then Return
            m_UseLabels = value
        End Set
    End Property
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property Checked() As Boolean
        Get
            Return m_IsChecked
        End Get
        Set(ByVal value As Boolean)
            m_IsChecked = value
        End Set
    End Property
    ''' <summary>
    ''' Tag wins whenever it is set, and the match is on substrings. For example, a Tag of "Caps
    ''' Lock" contains "caps", so it toggles.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property CheckOnClick() As Boolean
        Get
            Dim curText As String = Text.ToLower.Trim
            If Not Me.Tag Is Nothing Then
                curText = Me.Tag.ToString.Trim.ToLower
            End If
            If curText.IndexOf("shift") > -1 Or curText.IndexOf("caps") > -1 Then
                Return True
            ElseIf curText.IndexOf("alt") > -1 Or curText.IndexOf("ctrl") > -1 Then
                Return True
            End If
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
                m_EnterKeyWords.AddRange(New String() {"enter", "continue", "log in"})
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
    ''' <summary>
    ''' Tag replaces Text whenever Tag is not Nothing, even if Text is also set.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsFunctionKey() As Boolean
        Get
            Dim OriginalCase As String = Text
            Dim curText As String = Text.ToLower.Trim
            If Not Me.Tag Is Nothing Then
                curText = Me.Tag.ToString.Trim.ToLower
                OriginalCase = Me.Tag.ToString
            End If
            ' Cancel words match only as written. The function-word and enter-word lists are also
            ' tried on the trimmed lowercase form.
            If FunctionKeyWords.Contains(OriginalCase) Then Return True
            If EnterKeywords.Contains(OriginalCase) Then Return True
            If CancelKeywords.Contains(OriginalCase) Then Return True
            If FunctionKeyWords.Contains(curText) OrElse EnterKeywords.Contains(curText) Then Return True
            Return False
        End Get
    End Property

    ''' <summary>
    ''' This looks only at Text, never Tag. "0" needs its own test because Val gives 0. A text such
    ''' as "3a" counts as numeric because Val stops at the first non-digit and returns 3, while "-1"
    ''' does not. Any exception from Val yields False.
    ''' </summary>
    <Browsable(False)> _
    Public ReadOnly Property IsNumricKey() As Boolean
        Get
            Dim curText As String = Text.ToLower.Trim
            Try

                If curText = "&" Then Return False
                If (Microsoft.VisualBasic.Val(curText) > 0) Then Return True
                If curText = "0" Then Return True
                Return False
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    ''' <summary>
    ''' A release of any mouse button triggers the click before the base class handles the event.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal mevent As MouseEventArgs)
        PerformClick()
        MyBase.OnMouseUp(mevent)
    End Sub

#End Region

#Region " OnPaint() "

    ''' <summary>
    ''' Refresh repaints at once, so the hover look changes without waiting for the message queue.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        Refresh()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' This descends through nested containers by following each one's ActiveControl. When a
    ''' container has no active control, Nothing is passed down, matches neither test, and is
    ''' returned.
    ''' </summary>
    Private Function GetActiveControl(ByVal Ctl As Control) As Control
        If TypeOf Ctl Is IContainerControl Then
            Ctl = CType(Ctl, IContainerControl).ActiveControl
            Return GetActiveControl(Ctl)
        ElseIf TypeOf Ctl Is UserControl Then
            Return CType(Ctl, UserControl).ActiveControl
        Else
            Return Ctl
        End If
    End Function
    Private m_CurControl As Control
    ''' <summary>
    ''' This stores the innermost focused control of the parent form for the ActiveControl property.
    ''' FindForm must return a form. If the descent throws, m_CurControl stays at the form's own
    ''' active control.
    ''' </summary>
    Private Sub SetActiveControl()
        m_CurControl = FindForm.ActiveControl
        If m_CurControl Is Nothing Then Return
        If m_CurControl.HasChildren Then
            Try
                m_CurControl = GetActiveControl(m_CurControl)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' The DefaultValue of 0 is what the designer treats as unchanged.
    ''' </summary>
    Private m_KeyPadStyle As gKeyPad.ControlAttachType
    <DefaultValue(GetType(gKeyPad.ControlAttachType), "0")> _
    Public Property Style() As gKeyPad.ControlAttachType
        Get
            Return m_KeyPadStyle
        End Get
        Set(ByVal value As gKeyPad.ControlAttachType)
            m_KeyPadStyle = value
        End Set
    End Property
    ''' <summary>
    ''' Modifier keys such as shift, caps, alt and ctrl keep a toggled Checked state, and every
    ''' other key clears it. The keyword tests below use Tag only when it is a non-empty string.
    ''' </summary>
    Public Sub PerformClick()
        If CheckOnClick Then
            m_IsChecked = Not m_IsChecked
        Else
            m_IsChecked = False
        End If
        Dim curText As String = Text.ToString.Trim.ToLower
        If Not Tag Is Nothing AndAlso Tag.ToString <> "" Then
            curText = Tag.ToString.Trim.ToLower
        End If
        ' An attached key is sent to its label or text box; one that it typed stops here, and
        ' only the others (Clear, Enter, Escape, the modifiers) continue to the SendKeys step below.
        If Style = gKeyPad.ControlAttachType.Attached Then
            If UseLabels Then
                gLabel.SendToLabel(Me, Me.KeyCode)
            Else
                GATextBox.SendToTextBox(Me, Me.KeyCode)
            End If
            If (Me.KeyCode = Keys.Back OrElse KeyTarget.KeyText(Me, Me.KeyCode) <> "") AndAlso If(UseLabels, TypeOf KeyTarget.FocusedControl(Me) Is gLabel, TypeOf KeyTarget.FocusedControl(Me) Is GATextBox) Then Return
        ElseIf UseLabels Then
            ' With labels and no attachment, Enter and cancel words are held back from the label.
            ' This branch always returns, so SendKeys is never reached.
            If Not (EnterKeywords.Contains(curText) OrElse CancelKeywords.Contains(curText)) Then
                gLabel.SendToLabel(Me, Me.KeyCode)
            End If
            Return
        End If
        ' Enter and cancel keywords send nothing unless SendMainFunctionKeys is set. "esc" is not
        ' a cancel keyword, so it falls through to the Select below.
        If EnterKeywords.Contains(curText) Then
            If m_SendMainFunctionKeys Then SendKeys.Send("{ENTER}")
        ElseIf CancelKeywords.Contains(curText) Then
            If m_SendMainFunctionKeys Then SendKeys.Send("{ESC}")
        Else
            Select Case curText
                Case "shift"
                    SendKeys.Send("+")
                Case "space"
                    SendKeys.Send(" ")
                ' Caps only flips Checked above and sends nothing.
                Case "caps"

                ' Home followed by Shift+End selects from the start of the line to its end, and
                ' then Ctrl+Delete is sent.
                Case "clear"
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
                    If m_SendMainFunctionKeys Then SendKeys.Send("{ESC}")
                Case Else
                    If IsNumricKey Then
                        ' Val normalises the caption, so "07" is sent as "7".
                        SendKeys.Send(CStr(Val(Text)))
                    Else
                        ' In SendKeys, "+" means Shift and "(" and ")" group keys, so these
                        ' symbols are sent as Shift plus the US-layout base key. For example, "("
                        ' becomes "+{9}". The characters %, ^, ~, { and } are wrapped in braces so
                        ' they are typed literally.
                        Dim Letter As String = "+"
                        Dim Key As String = Text

                        Select Case Text
                            Case "+" : Key = Letter + "{=}"
                            Case "(" : Key = Letter + "{9}"
                            Case ")" : Key = Letter + "{0}"
                            Case "&" : Key = Letter + "{7}"
                            Case "@" : Key = Letter + "{2}"
                            Case "%", "^", "~", "{", "}" : Key = "{" + Text + "}"
                        End Select
                        SendKeys.Send(Key)
                    End If
            End Select
        End If
    End Sub
    ''' <summary>
    ''' False by default, so Enter and Escape keys stay silent unless this is turned on.
    ''' </summary>
    Private m_SendMainFunctionKeys As Boolean = False
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property SendMainFunctionKeys() As Boolean
        Get
            Return m_SendMainFunctionKeys
        End Get
        Set(ByVal value As Boolean)
            m_SendMainFunctionKeys = value
        End Set
    End Property

    Public ReadOnly Property ActiveControl() As Control
        Get
            Return m_CurControl
        End Get
    End Property
    Public Event ActiveControlChanged(ByVal sender As Object, ByVal e As KeyBoardButtonClickedEventArgs)
    ''' <summary>
    ''' Clearing the cache and reading KeyCode right away recomputes the code for the new text.
    ''' Escape gets right-aligned text with a centred image, Enter gets left-aligned text with the
    ''' image on the right, and every other key gets centred text with its image alignment left
    ''' unchanged.
    ''' </summary>
    Private Sub KeyBoatdButton_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.TextChanged
        m_KeyCode = -1
        Dim theKey As Integer = CInt(KeyCode)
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
#End Region
