' Captures card-reader input that arrives as keystrokes by hooking the key events of the top-level
' form that hosts the control, which is the MDI parent when there is one. ValidateParentForm runs
' each time the control is invalidated after a parent change. It attaches the handlers and forces
' KeyPreview on, saving the form's earlier setting so CheckKeyPreview and disposal can restore it.
' Form_KeypRESS takes each character into a buffer and, at Enter, builds CardReaderEventArgs, may
' raise NeedData so the host can supply values, then raises CardSwiped. Failures are written to a
' log file beside the executable and reported through CardError.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO

Partial Public Class CardReader
    ''' <summary>
    ''' Keeps the control the same size as its label; any exception is ignored.
    ''' </summary>
    Private Sub SetSize()
        Try
            Me.Width = Label1.Width
            Me.Height = Label1.Height
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Appends one timestamped entry to cc_Reader.log in the application's startup folder; the
    ''' catch-all means an I/O error does not reach the caller.
    ''' </summary>
    Friend Shared Sub WriteToLogFile(ByVal msg As String)
        Dim tw As StreamWriter
        Dim fs As FileStream
        Dim sFull As String
        sFull = Application.StartupPath & "\cc_Reader.log"
        Try
            ' Opening with OpenOrCreate and closing at once only makes sure the file exists before
            ' the appending writer opens it.
            fs = New FileStream(sFull, FileMode.OpenOrCreate)
            fs.Close()

            tw = New StreamWriter(sFull, True)
            ' No line break is added here, so callers end msg with their own vbCrLf.
            tw.Write(DateTime.Now.ToShortDateString + " " + DateTime.Now.ToShortTimeString + " " + msg)
        Catch ex As Exception
        Finally
            If Not fs Is Nothing Then
                fs.Close()
            End If
            If Not tw Is Nothing Then
                tw.Close()
            End If
            fs = Nothing
            tw = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Re-fits the control each time the label's text changes.
    ''' </summary>
    Private Sub Label1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.TextChanged
        SetSize()
    End Sub
    Public Property AcceptGiftCreditCard() As Boolean
    Private Valid As Boolean = False


#Region " Reader Section "
    Public Enum CreditCardType
        Visa = 0
        Master = 1
        Dinner = 2
        AmericanExpress = 3
        Other = 6
        Amex = 7
        DinersClub = 8
        JCB = 9
        Discover = 10
    End Enum

    ''' <summary>
    ''' KeyPreview value the hooked form had before this control forced it on; it is restored on MDI
    ''' child switches and on disposal.
    ''' </summary>
    Private ParentFormKeyPreview As Boolean
    ''' <summary>
    ''' Top-level form whose KeyUp and KeyPress events are currently hooked.
    ''' </summary>
    Private myParentForm As Form
    ''' <summary>
    ''' In an MDI container, KeyPreview stays on only while this control's own form is the active
    ''' child, so typing in other children reaches their controls normally; with no active child
    ''' nothing changes.
    ''' </summary>
    Private Sub CheckKeyPreview()
        If myParentForm Is Nothing OrElse myParentForm.ActiveMdiChild Is Nothing Then
            Return
        End If
        If myParentForm.ActiveMdiChild Is Me.ParentForm Then

            myParentForm.KeyPreview = True
        Else
            myParentForm.KeyPreview = ParentFormKeyPreview
        End If

    End Sub
    ''' <summary>
    ''' Finds the form that should receive keyboard input for this control and moves the handlers to
    ''' it when it differs from the hooked one; with an unchanged parent, only CheckKeyPreview has
    ''' an effect.
    ''' </summary>
    Private Sub ValidateParentForm()
        CheckKeyPreview()
        If Me.ParentForm Is Nothing Then
            Return
        End If
        'Search for the mdi parent
        Dim topForm As Form
        If Me.ParentForm.MdiParent IsNot Nothing Then
            topForm = Me.ParentForm.MdiParent
        Else
            topForm = Me.ParentForm
        End If
        If myParentForm IsNot topForm AndAlso topForm IsNot Nothing Then
            'Unsuscribe from events
            If Not myParentForm Is Nothing Then
                ' Detaching from the old form first stops it from feeding this control after a
                ' reparent.
                RemoveHandler myParentForm.KeyUp, AddressOf Form_KeyUp
                RemoveHandler myParentForm.KeyPress, AddressOf Form_KeypRESS
                If myParentForm.IsMdiContainer Then RemoveHandler myParentForm.MdiChildActivate, AddressOf Form_MDIChildChanged
            End If
            myParentForm = topForm
            ParentFormKeyPreview = myParentForm.KeyPreview
            ' KeyPreview lets the form see keys before the focused control does, which is what
            ' allows the handlers to swallow card data.
            myParentForm.KeyPreview = True
            AddHandler myParentForm.KeyUp, AddressOf Form_KeyUp
            AddHandler myParentForm.KeyPress, AddressOf Form_KeypRESS
            If myParentForm.IsMdiContainer Then AddHandler myParentForm.MdiChildActivate, AddressOf Form_MDIChildChanged
            Valid = True
        End If
    End Sub

    Private Sub CardReader_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Me.Invalidated
        'Validate parent form
        ValidateParentForm()
    End Sub
    ''' <summary>
    ''' Invalidating hands the hooking to the Invalidated handler, so the form is looked up after
    ''' the new parent is set.
    ''' </summary>
    Private Sub CardReader_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ParentChanged
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Unhooks the form and restores its original KeyPreview so the disposed control leaves no
    ''' handlers behind.
    ''' </summary>
    Private Sub CardReader_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If myParentForm IsNot Nothing Then
            RemoveHandler myParentForm.KeyUp, AddressOf Form_KeyUp
            RemoveHandler myParentForm.KeyPress, AddressOf Form_KeypRESS
            If myParentForm.IsMdiContainer Then RemoveHandler myParentForm.MdiChildActivate, AddressOf Form_MDIChildChanged
            myParentForm.KeyPreview = ParentFormKeyPreview
            myParentForm = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reflects the starting flag, which ResetFlags clears.
    ''' </summary>
    Public ReadOnly Property IsBusy() As Boolean
        Get
            Return starting
        End Get
    End Property


    Private starting As Boolean = False
    Private stTemp As String
    Private Sub CardReader_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        SetSize()

    End Sub

    Private buffer As String
    Private oStr As String
    Public Event CardStart()
    Public Event CardEnd()
    Public Event CardSwiped(ByVal source As String, ByVal e As CardReaderEventArgs)
    Public Event CardError(ByVal e As String)

    Private FirstPrecSymbol As Boolean
    Private First6 As Boolean
    Private nLastShift As Boolean

    Private Function ISLastCharShift() As Boolean
        If GetLastChar() = ChrW(&H10) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function GetLastChar() As Char
        If buffer.Length > 0 Then
            Return buffer(buffer.Length - 1)
        End If
    End Function

    Private tempstr As String
    Private stringRaw As String

    Private stTest As Object

    Private Sub Form_MDIChildChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        CheckKeyPreview()
    End Sub

    ''' <summary>
    ''' Adds every typed character to stringRaw and marks it handled so it does not reach the
    ''' focused control; input is ignored while the host form or this control is hidden.
    ''' </summary>
    Private Sub Form_KeypRESS(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If ParentForm Is Nothing OrElse Not ParentForm.Visible OrElse Not Me.Visible Then
            Return
        End If

        Try
            e.Handled = True
            stringRaw += e.KeyChar
            ' A swipe ends with Enter: its carriage return (13) equals Keys.Enter, and it remains
            ' at the end of the stringRaw passed to the args.
            If AscW(e.KeyChar) = Keys.Enter Then
                Dim evArgs As New CardReaderEventArgs(Me, stringRaw)
                ' NeedData is raised only when the parsed arguments ask for it, letting a handler
                ' supply the expiration date or number before CardSwiped is raised.
                If evArgs.RaiseDataNeededEvent Then

                    Dim data As New CardReaderDataNeededEventArgs()
                    data.ExpirationDate = evArgs.ExpirationDate
                    data.CardNumber = evArgs.CreditCardNumber
                    RaiseNeedData(evArgs, data)
                End If
                RaiseEvent CardSwiped(stringRaw, evArgs)
                ' Cleared after each swipe so the next card starts from an empty buffer.
                stringRaw = ""

            End If

        Catch ex As Exception
            ResetFlags()
            ' Only the message and the input length are logged, not the card data itself.
            WriteToLogFile("Error: " + ex.Message + vbCrLf + "Input length:" + CStr(Len(stringRaw)) + vbCrLf)
            stringRaw = ""
            RaiseEvent CardError(ex.Message)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' While the form and this control are visible, the same keys are marked handled and suppressed
    ''' at key-up as well, matching the KeyPress filter.
    ''' </summary>
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If ParentForm Is Nothing Then Return

        Console.WriteLine("key press handling")
        Console.WriteLine(Me.ParentForm.Visible)
        Console.WriteLine(Me.Visible)
        If Not ParentForm.Visible Or Not Me.Visible Then
            Return
        End If
        Console.WriteLine("key press handled")
        e.Handled = True
        e.SuppressKeyPress = True
    End Sub
    ''' <summary>
    ''' Returns the parsing state to idle; IsBusy reads False afterwards.
    ''' </summary>
    Private Sub ResetFlags()
        starting = False
        buffer = ""
        FirstPrecSymbol = False
        First6 = False
    End Sub
    Private Sub Vers1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim keyText As String = ChrW(e.KeyValue).ToString.Replace(vbBack, "")

        Dim val As Boolean

        Dim evArgs As CardReaderEventArgs
        Dim cc As String
        Dim symbole As String


        Try

            Select Case e.KeyCode
                Case Keys.B
                    Dim temp() As Char
                    temp = buffer.ToCharArray()
                    If buffer.Length > 0 Then
                        symbole = buffer(buffer.Length - 1)
                    End If

                    If buffer = ChrW(&H10) + "5" + ChrW(&H10) Then
                        buffer = "%"
                        starting = True
                    End If

                    Exit Sub
                Case Keys.D6

                    Dim tempshft As String
                    If buffer.Length > 0 Then
                        tempshft = buffer(buffer.Length - 1)

                    End If

                    If tempshft = ChrW(&H10) Then

                        buffer += "&&&&"

                    End If

                    Exit Sub
                Case Keys.OemSemicolon
                    buffer += ";"
                    Exit Sub
                Case Keys.Enter
                    'Bye
                    buffer = buffer.Replace(ChrW(&H10), "")
                    buffer = buffer.Replace("&&&&", "^")
                    buffer = buffer.Trim
                    starting = False
                    cc = buffer
                    buffer = ""
                    evArgs = New CardReaderEventArgs(cc)
                    RaiseEvent CardSwiped(cc, evArgs)
                    Exit Select
            End Select
            If e.KeyCode = Keys.Enter Then
                'Bye
                buffer = buffer.Replace(ChrW(&H10), "")
                buffer = buffer.Replace("&&&&", "^")
                buffer = buffer.Trim
                starting = False
                cc = buffer
                buffer = ""
                evArgs = New CardReaderEventArgs(cc)
                RaiseEvent CardSwiped(cc, evArgs)
            Else
                buffer += keyText
            End If
        Catch ex As Exception

        End Try
    End Sub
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
                Return ChrW(Keycode)
        End Select
    End Function

    Private Function GetEvArgs() As CardReaderEventArgs
        Return New CardReaderEventArgs(stTemp)
    End Function
    Public Event NeedData(ByVal sender As Object, ByVal e As CardReaderDataNeededEventArgs)
    ''' <summary>
    ''' Seeds e from the card values already parsed into sender, raises NeedData, then copies the
    ''' handler's answers back into sender.
    ''' </summary>
    Protected Friend Sub RaiseNeedData(ByVal sender As CardReaderEventArgs, ByVal e As CardReaderDataNeededEventArgs)
        e.ExpirationDate = sender.m_ExpDate
        e.CardNumber = sender.m_CreditCardNumber
        RaiseEvent NeedData(sender, e)
        ' A first-of-month date becomes that month's last day: day 1 plus one month minus one day
        ' gives day 30 of a 30-day month.
        sender.m_ExpDate = e.ExpirationDate.AddMonths(1).AddDays(-1)
        ' A null or empty number from the handler keeps the parsed number.
        If Not String.IsNullOrEmpty(e.CardNumber) Then
            sender.m_CreditCardNumber = e.CardNumber
        End If
    End Sub
#End Region


End Class
