' A button that opens an on-screen entry dialog when clicked and writes the entered text back to
' the text box and/or label it is bound to. The Click handler chooses the label overload of
' GetKeyboardValue only when no text box is set. Both overloads show either a numeric keypad or a
' text keyboard, depending on the target's Numeric flag, and return KeyBoardNoValue when the
' dialog is not confirmed. The text-box overload reuses one shared keyboard form across all
' buttons, while the label overload builds a new one on each call.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Controls

Public Class TextKeyBoradButton
    Inherits UI.POSButton

    Dim m_TextBox As UI.POSTextBox
    Dim m_LabelBox As UI.POSLabel
    Dim m_KeyboardFormTitle As String

    Public Property TextBox() As TextBox
        Get
            Return m_TextBox
        End Get
        Set(ByVal value As TextBox)
            m_TextBox = value
        End Set
    End Property

    Public Property LabelBox() As UI.POSLabel
        Get
            Return m_LabelBox
        End Get
        Set(ByVal value As UI.POSLabel)
            m_LabelBox = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue("")> _
    Public Property KeyboardFormTitle() As String
        Get
            Return m_KeyboardFormTitle
        End Get
        Set(ByVal value As String)
            m_KeyboardFormTitle = value
        End Set
    End Property

    ''' <summary>
    ''' Sentinel meaning the dialog was not confirmed; callers compare against it to decide whether
    ''' to overwrite the target.
    ''' </summary>
    Public Const KeyBoardNoValue As String = "NAN"
    ''' <summary>
    ''' Shared by every instance and only used by the text-box overload, so its field values are
    ''' reset from the target on each call.
    ''' </summary>
    Shared CachedForm As New Dramelio.POS.UI.Forms.frmKeyboardEntry

    Private Sub TextKeyBoradButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        ' The label path is used only when the label is set and the text box is not; in every
        ' other case the text-box overload runs.
        Dim NewValue As String = If(m_TextBox Is Nothing AndAlso m_LabelBox IsNot Nothing, GetKeyboardValue(m_KeyboardFormTitle, m_LabelBox), GetKeyboardValue(m_KeyboardFormTitle, TextBox))

        ' When both targets are set, both receive the value, even though only the text box was
        ' used to prefill the dialog.
        If (NewValue <> KeyBoardNoValue) Then


            If m_TextBox IsNot Nothing Then
                m_TextBox.Text = NewValue
            End If
            If m_LabelBox IsNot Nothing Then
                m_LabelBox.Text = NewValue
            End If

        End If

    End Sub

    Public Shared Function GetKeyboardValue(ByVal Title As String, ByVal TBOX As UI.POSTextBox) As String

        ' Recreates the shared form if it was closed and disposed, so later clicks still have a
        ' usable form.
        If CachedForm Is Nothing OrElse (CachedForm.IsDisposed) Then
            CachedForm = New Dramelio.POS.UI.Forms.frmKeyboardEntry
        End If

        With CachedForm
            .PosTextBox1.Text = TBOX.Text
            .PosLabel1.Text = Title
            .PosTextBox1.MaxLength = TBOX.MaxLength
            .PosTextBox1.PasswordChar = TBOX.PasswordChar
            .PosTextBox1.Numeric = TBOX.Numeric
        End With

        If TBOX.Numeric Then
            '|->Open Numerik Stuff
            Using dlg As New Dramelio.POS.UI.Forms.frmNumEntry

            With dlg
                .Text = Title
                .KeyPad1.Text = TBOX.Text
                ' Only text that parses as a number seeds the keypad value; otherwise the keypad
                ' starts from the raw text alone.
                If IsNumeric(TBOX.Text) Then
                    .KeyPad1.Value = CDec(TBOX.Text)
                End If

                ' MsgBoxResult.Ok has the same underlying value as DialogResult.OK, so this
                ' comparison matches a confirmed dialog.
                If dlg.ShowDialog() = MsgBoxResult.Ok Then
                    Return CStr(dlg.ResultValue)
                End If
            End With
            End Using
            '->|
        Else
            '|->Open Keyboard
            If CachedForm.ShowDialog() = MsgBoxResult.Ok Then
                Return CachedForm.PosTextBox1.Text
            End If
            '->|
        End If

        Return KeyBoardNoValue
    End Function


    ''' <summary>
    ''' Unlike the text-box overload, this does not copy MaxLength and does not seed the keypad's
    ''' numeric Value.
    ''' </summary>
    Public Shared Function GetKeyboardValue(ByVal Title As String, ByVal LBOX As UI.POSLabel) As String

        ' This local shadows the shared CachedForm, so each call builds a fresh keyboard form that
        ' is disposed on exit.
        Using CachedForm As New Dramelio.POS.UI.Forms.frmKeyboardEntry
        CachedForm.PosTextBox1.Text = LBOX.Text
        ' CChar keeps only the first character of the label's password-character setting.
        CachedForm.PosTextBox1.PasswordChar = CChar(LBOX.Parameters.PasswordChar)
        CachedForm.PosTextBox1.Numeric = LBOX.Numeric
        CachedForm.PosLabel1.Text = Title

        If LBOX.Numeric Then
            '|->Open Numerik Stuff
            Using dlg As New Dramelio.POS.UI.Forms.frmNumEntry

            With dlg
                .Text = Title
                .KeyPad1.Text = LBOX.Text

                If dlg.ShowDialog() = MsgBoxResult.Ok Then
                    Return CStr(dlg.ResultValue)
                End If
            End With
            End Using
            '->|
        Else
            '|->Open Keyboard
            If CachedForm.ShowDialog() = MsgBoxResult.Ok Then
                Return CachedForm.PosTextBox1.Text
            End If
            '->|


        End If
        End Using
        Return KeyBoardNoValue

    End Function


    ''' <summary>
    ''' Returns an unshown, configured entry control instead of showing a dialog; the caller is
    ''' responsible for hosting and reading it.
    ''' </summary>
    Public Shared Function GetKeyboardControl(ByVal Title As String, ByVal value As String, ByVal passwordChar As String, ByVal isNumric As Boolean) As TextKeyboardEntry

        Dim dlg As New TextKeyboardEntry
        dlg.Value = value
        dlg.PasswordChar = passwordChar
        dlg.Numeric = isNumric
        dlg.Title = Title
        Return dlg

    End Function

    Public Shared Function GetKeyboardStationControl(ByVal Title As String, ByVal value As String) As TextKeyboardEntry

        Dim dlg As New TextKeyboardEntry

        dlg.Value = value
        dlg.Title = Title
        ' LoadStations runs after Value and Title are assigned, so it sees both of them already
        ' set.
        dlg.LoadStations()
        Return dlg

    End Function
    Private Sub TextKeyBoradButton_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' Picks the icon by height. For example, a height of 40 fails the check against 48, passes
        ' the check against 32, and gets the 32-pixel image; a height of exactly 48 also gets the
        ' 32-pixel image.
        If Me.Height > 48 Then
            Image = My.Resources.KeyBordPlan48
        ElseIf Me.Height > 32 Then
            Image = My.Resources.KeyBordPlan32
        Else
            Image = My.Resources.KeyBordPlan24
        End If

    End Sub

    Public Sub New()
        ' Turning off AutoSize lets the height set by the layout drive the icon choice in
        ' SizeChanged.
        AutoSize = False
        FadeApperance.ColorStyle = FadedColorStyle.Gray
    End Sub

End Class
