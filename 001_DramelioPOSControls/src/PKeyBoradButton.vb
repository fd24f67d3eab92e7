' A button that opens a modal on-screen keyboard and copies what the user enters into a linked
' text box and/or label. A click seeds the keyboard from the label or, failing that, the text box.
' It writes the result back unless the shared helper returns the KeyBoardNoValue sentinel, which
' means the dialog was cancelled. Numeric labels are routed to a number-pad form instead. Other
' shared helpers build embeddable keyboard controls, and the button's image follows its height.
Imports System.ComponentModel
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Tools
Public Class PKeyBoradButton
    Inherits Dramelio.Controls.gButton

    Public Sub New()
        MyClass.AutoSize = False
    End Sub
    Private m_TextBox As Dramelio.Controls.gTextBox
    Private m_LabelBox As Dramelio.Controls.gLabel

    Public Property TextBox() As TextBox
        Get
            TextBox = m_TextBox
        End Get
        Set(ByVal Value As TextBox)
            m_TextBox = Value
        End Set
    End Property

    Public Property LabelBox() As Dramelio.Controls.gLabel
        Get
            LabelBox = m_LabelBox
        End Get
        Set(ByVal Value As Dramelio.Controls.gLabel)
            m_LabelBox = Value
        End Set
    End Property

    Private m_KeyboardFormTitle As String

    <DefaultValueAttribute("")> _
  Public Property KeyboardFormTitle() As String
        Get
            KeyboardFormTitle = m_KeyboardFormTitle
        End Get
        Set(ByVal Value As String)
            m_KeyboardFormTitle = Value
        End Set
    End Property

    Private Sub TextKeyBoradButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        ' A button linked only to a text box opens the keyboard on the text box's text.
        Dim result As String = GetKeyboardValue(m_KeyboardFormTitle, If(Me.LabelBox, New Dramelio.Controls.gLabel With {.Text = m_TextBox.Text}))
        ' Either linked control may be absent, so each is written only when set. Both receive the
        ' same result.
        If result <> KeyBoardNoValue Then
            If Not m_TextBox Is Nothing Then
                m_TextBox.Text = result
            End If
            If Not m_LabelBox Is Nothing Then
                m_LabelBox.Text = result
            End If
        End If
    End Sub

    ''' <summary>
    ''' A cancelled or closed dialog returns this sentinel instead of an empty string, so callers
    ''' can tell cancel apart from deliberately clearing the value.
    ''' </summary>
    Public Const KeyBoardNoValue As String = "NAN"
    ''' <summary>
    ''' One form instance is shared by every button and call. Each call overwrites its text, title,
    ''' password char and numeric flag, so no state carries over between uses.
    ''' </summary>
    Private Shared CachedForm As New frmKeyboardEntry
    Public Shared Function GetKeyboardValue(ByVal Title As String, ByVal LBOX As Dramelio.Controls.gLabel) As String
        Dim frmKey As frmKeyboardEntry
        ' The cached form is recreated when it has been disposed, for example after the user
        ' closed it in a way that disposed it.
        If CachedForm Is Nothing OrElse CachedForm.IsDisposed Then
            CachedForm = New frmKeyboardEntry
        End If
        frmKey = CachedForm
        frmKey.PosTextBox1.Text = LBOX.Text
        frmKey.PosLabel1.Text = Title
        frmKey.PosTextBox1.PasswordChar = LBOX.Parameters.PasswordChar
        frmKey.PosTextBox1.Numeric = LBOX.Numeric
        If LBOX.Numeric Then
            Using frm As New frmNumEntry
            frm.Text = Title
            frm.KeyPad1.Text = LBOX.Text
            ' The pad's value is set only for non-empty text. An empty label leaves the pad at its
            ' own default.
            If LBOX.Text <> "" Then frm.KeyPad1.Value = LBOX.Text
            ' The returned DialogResult is compared with MsgBoxResult.Ok, whose underlying value
            ' matches DialogResult.OK.
            If frm.ShowDialog() = MsgBoxResult.Ok Then
                Return frm.ResultValue
            End If
            End Using
        Else
            If frmKey.ShowDialog() = MsgBoxResult.Ok Then
                Return frmKey.PosTextBox1.Text
            End If
        End If
        Return KeyBoardNoValue
    End Function

    ''' <summary>
    ''' Unlike the gLabel overload, this one builds a new keyboard form per call and disposes it,
    ''' and it never assigns the number pad's Value.
    ''' </summary>
    Public Shared Function GetKeyboardValue(ByVal Title As String, ByVal LBOX As Dramelio.POS.UI.POSLabel) As String
        Using frm As New frmKeyboardEntry
        frm.PosTextBox1.Text = LBOX.Text
        frm.PosTextBox1.PasswordChar = LBOX.Parameters.PasswordChar
        frm.PosTextBox1.Numeric = LBOX.Numeric
        frm.PosLabel1.Text = Title
        If LBOX.Numeric Then
            Using frm2 As New frmNumEntry
            frm2.Text = Title
            frm2.KeyPad1.Text = LBOX.Text
            If frm2.ShowDialog() = MsgBoxResult.Ok Then
                Return frm2.ResultValue
            End If
            End Using
        Else
            If frm.ShowDialog() = MsgBoxResult.Ok Then
                Return frm.PosTextBox1.Text
            End If
        End If
        End Using
        Return KeyBoardNoValue
    End Function

    ''' <summary>
    ''' Returns an unshown control configured with the given title, value, password char and numeric
    ''' mode. The caller is responsible for hosting it.
    ''' </summary>
    Public Shared Function GetKeyboardControl(ByVal Title As String, ByVal value As String, ByVal passwordChar As String, ByVal isNumric As Boolean) As TextKeyboardEntry
        Dim frmKey As New TextKeyboardEntry
        frmKey.Value = value
        frmKey.PasswordChar = passwordChar
        frmKey.Numeric = isNumric
        frmKey.Title = Title
        Return frmKey
    End Function

    Public Shared Function GetKeyboardStationControl(ByVal Title As String, ByVal value As String) As TextKeyboardEntry
        Dim frmKey As New TextKeyboardEntry
        frmKey.Value = value
        frmKey.Title = Title
        ' Same as the plain control, but it also loads the station list, and no password or
        ' numeric settings are applied.
        frmKey.LoadStations()
        Return frmKey
    End Function

    Private Sub TextKeyBoradButton_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Picks the largest icon the height allows: height 40 gets the 32 image, and height
        ' exactly 48 also gets the 32 image because the comparison is strict.
        If Me.Height > 48 Then
            Me.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.KeyBordPlan48
        ElseIf Me.Height > 32 Then
            Me.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.KeyBordPlan32
        Else
            Me.Image = Global.Dramelio.POS.Controls.My.Resources.Resources.KeyBordPlan24
        End If
    End Sub
End Class
