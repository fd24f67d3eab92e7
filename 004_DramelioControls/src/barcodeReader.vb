' Listens to the keystrokes that a reader types into the control's parent form and turns each
' completed swipe into a CardSwiped event. On invalidation, including after a parent or visibility
' change, it turns on the form's KeyPreview and attaches Form_KeyUp once per form. Each key-up
' goes to ParseChar, which builds the swipe text in oStr. ParseChar folds Shift+5 and Shift+6 into
' "%" and "^", and on Return it raises CardSwiped and resets state. Form_KeyUp then updates a
' separate marker buffer. Failures are logged to a file in the startup folder and reported through
' CardError.
Imports System.Windows.Forms

Public Class BarCodeReader

    ''' <summary>
    ''' Members without an explicit value take 0 to 3; the rest are pinned to 6 through 10, leaving
    ''' 4 and 5 unassigned.
    ''' </summary>
    Enum CreditCardType
        Visa
        Master
        Dinner
        AmericanExpress
        Other = 6
        Amex = 7
        DinersClub = 8
        JCB = 9
        Discover = 10
    End Enum
    Event CardStart()
    Event CardEnd()
    Event CardSwiped(source As String, e As CardReaderEventArgs)   'Happens when a successful swipe is detected
    Public Event CardError(ByVal e As String)

    Dim Valid As Boolean

    Dim myForm As Form

    ''' <summary>
    ''' True from the start sequence Shift, "5", Shift, B until ResetFlags; read through IsBusy.
    ''' </summary>
    Dim starting As Boolean
    Dim stTemp As String
    ''' <summary>
    ''' buffer holds a second copy of the swipe in which "&amp;&amp;&amp;&amp;" marks a shifted 6
    ''' until Return, and oStr holds the text sent with CardSwiped. FirstPrecSymbol and First6 limit
    ''' the start check and the marker to the first B and the first shifted 6.
    ''' </summary>
    Dim buffer As String = ""
    Dim oStr As String
    Dim FirstPrecSymbol As Boolean
    Dim First6 As Boolean
    Dim nLastShift As Boolean
    Dim tempstr As String


    ''' <summary>
    ''' Keeps the control the size of Label1; any exception is ignored.
    ''' </summary>
    Private Sub SetSize()
        Try
            Me.Width = Label1.Width
            Me.Height = Label1.Height
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends msg as given, with no line break added, to cc_Reader.log in the startup folder. The
    ''' OpenOrCreate open and close makes the file exist before the StreamWriter appends. Exceptions
    ''' from opening or writing are caught and ignored.
    ''' </summary>
    Friend Shared Sub WriteToLogFile(ByVal msg As String)
        Dim fs As System.IO.FileStream
        Dim path As String = Application.StartupPath & "\cc" & "_Reader.log"
        Dim r As System.IO.StreamWriter

        Try
            fs = New System.IO.FileStream(path, IO.FileMode.OpenOrCreate)
            fs.Close()

            r = New System.IO.StreamWriter(path, True)
            r.Write(msg)
        Catch ex As Exception

        Finally
            If fs IsNot Nothing Then fs.Close()
            If r IsNot Nothing Then r.Close()
            fs = Nothing
            r = Nothing

        End Try
    End Sub
    Private Sub Label1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.TextChanged
        SetSize()
    End Sub

    ''' <summary>
    ''' Runs on every invalidation, so it returns early with no parent form or when that form is
    ''' already hooked. KeyPreview lets the form receive key events before the focused control,
    ''' which is how Form_KeyUp sees the reader's keystrokes.
    ''' </summary>
    Private Sub CardReader_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        If Me.ParentForm Is Nothing Then Return
        Me.ParentForm.KeyPreview = True
        If myForm Is Me.ParentForm Then Return
        myForm = Me.ParentForm
        AddHandler Me.ParentForm.KeyUp, AddressOf Form_KeyUp
        Valid = True

    End Sub
    Private Sub CardReader_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        Me.Invalidate()
    End Sub
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return starting
        End Get
    End Property
    Private Sub CardReader_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetSize()
    End Sub

    Private Sub CardReader_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Me.Invalidate()
        SetSize()
    End Sub

    ''' <summary>
    ''' Chr(16) equals the value of Keys.ShiftKey, which is how a Shift keystroke would appear in
    ''' buffer.
    ''' </summary>
    Private Function ISLastCharShift() As Boolean
        If Me.GetLastChar = Chr(16) Then Return True Else Return False
    End Function
    Private Function GetLastChar() As Char
        If buffer.Length > 0 Then
            Return buffer(buffer.Length - 1)
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Builds oStr one key at a time. A key after Shift takes the first branch: 5 and 6 become "%"
    ''' and "^", and other keys are added by key code. On 5 or 6, any Chr(16) in oStr is removed,
    ''' because a second Shift in a row falls to Case Else there and is appended as Chr(16).
    ''' </summary>
    Private Sub ParseChar(ByVal kCode As Keys, ByVal kValue As Integer)
        Try
            tempstr += Chr(kCode)
            If nLastShift Then
                Try
                    Select Case kCode
                        Case Keys.D5, Keys.D6
                            If oStr IsNot Nothing Then oStr = oStr.Replace(Chr(16), "")
                            If kCode = Keys.D5 Then
                                oStr += "%"
                            ElseIf kCode = Keys.D6 Then
                                oStr += "^"
                            End If
                        Case Else
                            oStr += Microsoft.VisualBasic.ChrW(kCode).ToString
                    End Select
                    nLastShift = False

                Catch ex As Exception
                    WriteToLogFile("Parsing Error" & vbNewLine & ex.Message)
                    Throw
                Finally
                    nLastShift = False
                End Try

            Else
                Select Case kCode
                    Case Keys.Shift, Keys.ShiftKey

                    ' Return ends a swipe. The text is copied and oStr cleared before ResetFlags
                    ' and the event, so a handler sees a fresh state and the next key starts a new
                    ' swipe.
                    Case Keys.Return
                        If oStr IsNot Nothing Then oStr = oStr.Replace("¿", "/")
                        tempstr = ""
                        Dim swipedData As String = oStr
                        oStr = ""

                        ResetFlags()
                        Dim args As New CardReaderEventArgs(swipedData)
                        RaiseEvent CardSwiped(swipedData, args)
                    Case Else
                        oStr += Microsoft.VisualBasic.ChrW(kValue).ToString
                End Select
            End If
            ' Set after the Select so the flag covers only the key just handled: Shift then 5
            ' gives "%", but Shift, A, 5 gives "A5".
            If kCode = Keys.Shift Or kCode = Keys.ShiftKey Then
                nLastShift = True
            Else
                nLastShift = False
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' ParseChar runs first, so on Return CardSwiped has already been raised and ResetFlags has
    ''' emptied buffer before the Select below runs.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        e.Handled = True
        e.SuppressKeyPress = True
        If myForm Is Nothing Then Return
        ' Backspace and Chr(16) are stripped, so Shift keys add nothing to buffer through Case
        ' Else.
        Dim str As String = Microsoft.VisualBasic.ChrW(e.KeyValue).ToString.Replace(vbBack, "").Replace(Chr(16), "")
        Try
            ParseChar(e.KeyCode, e.KeyValue)

            Select Case e.KeyCode
                ' Only the first B is checked for the start sequence; later B keys jump to the
                ' Case Else label and are appended as typed.
                Case Keys.B
                    If Me.FirstPrecSymbol Then GoTo continuShit
                    If buffer = Chr(16) & "5" & Chr(16) Then
                        buffer = "%"
                        starting = True
                        Console.WriteLine("Starting")

                    End If
                    FirstPrecSymbol = True

                ' The first shifted 6 becomes "&&&&", turned into "^" on Return; later 6 keys are
                ' appended as typed.
                Case Keys.D6
                    If First6 Then GoTo continuShit
                    If ISLastCharShift() Then
                        buffer += "&&&&"
                        First6 = True
                    Else
                        GoTo continuShit
                    End If
                Case Keys.D5
                    If ISLastCharShift() Then
                        If buffer.Length > 0 Then buffer = buffer.Substring(0, buffer.Length - 1)
                        buffer += "%"
                        Console.WriteLine(" % detected")
                    Else
                        GoTo continuShit

                    End If
                Case Keys.OemSemicolon
                    buffer += ";"
                Case Keys.Return

                    buffer = buffer.Replace(Chr(16), "")
                    buffer = buffer.Replace("&&&&", "^")
                    buffer = buffer.Trim

                Case Else
continuShit:
                    buffer += str
            End Select
        Catch ex As Exception
            ResetFlags()

            WriteToLogFile("Error" & vbNewLine & ex.Message)

            RaiseEvent CardError(ex.Message)
        Finally


        End Try
    End Sub
    ''' <summary>
    ''' Clears only the start flags and buffer; ParseChar itself clears oStr and sets nLastShift.
    ''' </summary>
    Private Sub ResetFlags()
        starting = False
        buffer = ""
        FirstPrecSymbol = False
        First6 = False
    End Sub
    ''' <summary>
    ''' Key handler that keeps only buffer. A shifted 6 adds "&amp;&amp;&amp;&amp;", and Return
    ''' strips Chr(16), replaces "&amp;&amp;&amp;&amp;" with "^" and trims before raising
    ''' CardSwiped. Other keys are appended, and exceptions are ignored.
    ''' </summary>
    Private Sub Vers1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim str As String = Microsoft.VisualBasic.ChrW(e.KeyValue).ToString.Replace(vbBack, "")

        Try
            Select Case e.KeyCode
                Case Keys.B
                    Dim txt() = buffer.ToCharArray
                    Dim DataTemp As String
                    If buffer.Length > 0 Then DataTemp = buffer(buffer.Length - 1)
                    If buffer = Chr(16) & "5" & Chr(16) Then
                        buffer = "%"
                        starting = True

                    End If
                Case Keys.D6
                    Dim DataTemp As String
                    If buffer.Length > 0 Then DataTemp = buffer(buffer.Length - 1)
                    If DataTemp = Chr(16) Then buffer += "&&&&"

                Case Keys.OemSemicolon

                    buffer += ";"
                Case Else
                    If e.KeyCode = Keys.Return Then
                        buffer = buffer.Replace(Chr(16), "")
                        buffer = buffer.Replace("&&&&", "^")
                        buffer = buffer.Trim
                        starting = False
                        Dim tempStr1 As String = buffer
                        buffer = ""
                        Dim args As New CardReaderEventArgs(tempStr1)
                        RaiseEvent CardSwiped(tempStr1, args)
                    End If
                    If e.KeyCode = Keys.Return Then
                        buffer = buffer.Replace(Chr(16), "")
                        buffer = buffer.Replace("&&&&", "^")
                        buffer = buffer.Trim
                        starting = False
                        Dim tempStr1 As String = buffer
                        buffer = ""
                        Dim args As New CardReaderEventArgs(tempStr1)
                        RaiseEvent CardSwiped(tempStr1, args)
                    Else
                        buffer += str
                    End If
            End Select
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Maps digit keys and OemQuestion to the listed symbols, e.g. Keys.D5 gives "%". Any other key
    ''' gives the character with the key's code, e.g. Keys.A (65) gives "A".
    ''' </summary>
    Private Function GetShiftChr(ByVal Keycode As Keys) As String
        Select Case Keycode
            Case Keys.D0
                Return ")"
            Case Keys.D1
                Return "!"
            Case Keys.D2
                Return "@"
            Case Keys.D3
                Return "#"
            Case Keys.D4
                Return "$"
            Case Keys.D5
                Return "%"
            Case Keys.D6
                Return "^"
            Case Keys.D7
                Return "&"
            Case Keys.D8
                Return "&"
            Case Keys.D9
                Return "&"
            Case Keys.OemQuestion
                Return "?"
            Case Else
                Return Microsoft.VisualBasic.ChrW(Keycode)
        End Select
    End Function
    Private Sub Form_KeyPreview(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub
    Private Function GetEvArgs() As CardReaderEventArgs
        Return New CardReaderEventArgs(stTemp)
    End Function
    ''' <summary>
    ''' Valid becomes True only after Invalidated hooks a parent form.
    ''' </summary>
    Sub New()
        Valid = False

        starting = False
        InitializeComponent()
    End Sub

    Private stTest As Object
End Class
