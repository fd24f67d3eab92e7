Partial Public Class BarReaderEventArgs
    ''' <summary>
    ''' Reads an ISO card swipe: track 1 is "%B&lt;number&gt;^&lt;LAST/FIRST&gt;^&lt;YYMM&gt;...", track 2
    ''' ";&lt;number&gt;=&lt;YYMM&gt;...". The number comes from track 1, or from track 2 when track 1
    ''' holds none; the expiry is the last day of its month. A swipe without a number throws.
    ''' </summary>
    Private Sub ParseISOCreditCardData(ByVal Tk1 As String, ByVal Tk2 As String, ByVal Tk3 As String)
        ' Track 1 fields split on "^": first the number, then the name, then the expiry and the
        ' rest.
        Dim items() As String = Tk1.Trim.Split("^"c)
        ' Upper-cased first so that a lowercase "b" is stripped too. TrimStart removes any leading
        ' run of "%", ";" and "B", so "%B1234567890" gives "1234567890".
        m_CreditCardNumber = items(0).ToUpper.TrimStart("%"c, ";"c, "B"c).Trim
        Dim eq As Integer = Tk2.IndexOf("="c)
        Dim n As Long
        ' Track 2 is used when the track 1 value is shorter than 10 characters or is not a whole
        ' number that fits a Long, and track 2 holds "=" after its first character. The number is
        ' then whatever comes before "=".
        If (m_CreditCardNumber.Length < 10 OrElse Not Long.TryParse(m_CreditCardNumber, n)) AndAlso eq > 0 Then
            m_CreditCardNumber = Tk2.Substring(0, eq).TrimStart(";"c)
        End If
        If m_CreditCardNumber = "" OrElse Not Long.TryParse(m_CreditCardNumber, n) Then
            Throw New Exception("Error reading the credit card, invalid track data" & vbNewLine & RawBase)
        End If
        ' "LAST/FIRST M" gives last name LAST, first name FIRST and middle name M. The part after
        ' "/" splits on single spaces, and only its first two words are kept.
        If items.Length > 1 Then
            m_CardHoldername = items(1).Trim
            Dim names() As String = m_CardHoldername.Split("/"c)
            m_LastName = names(0).Trim
            If names.Length > 1 Then
                Dim first() As String = names(1).Trim.Split(" "c)
                m_FirstName = first(0)
                If first.Length > 1 Then m_MiddleName = first(1)
            End If
        End If
        Dim yymm As String = ""
        ' Track 1's third field wins when it has at least four characters. Otherwise the four
        ' characters after "=" on track 2 are used, and the length test ensures they exist.
        If items.Length > 2 AndAlso items(2).Length >= 4 Then
            yymm = items(2).Substring(0, 4)
        ElseIf eq > 0 AndAlso Tk2.Length >= eq + 5 Then
            yymm = Tk2.Substring(eq + 1, 4)
        End If
        Dim yy, mm As Integer
        ' An empty yymm fails the first TryParse and leaves m_ExpDate as it was; so does a month
        ' outside 1 to 12. For "yy02", the first of March of year 2000+yy minus one day gives the
        ' last day of February, leap years included.
        If Integer.TryParse(yymm.Substring(0, Math.Min(2, yymm.Length)), yy) AndAlso yymm.Length = 4 AndAlso Integer.TryParse(yymm.Substring(2), mm) AndAlso mm >= 1 AndAlso mm <= 12 Then
            m_ExpDate = New Date(2000 + yy, mm, 1).AddMonths(1).AddDays(-1)
        End If
        m_CreditCardType = GetCardType(m_CreditCardNumber)
        m_CardType = m_CreditCardType
        ' The raw tracks are kept, joined by "?".
        m_Notes = Tk1 & "?" & Tk2 & "?" & Tk3
    End Sub
End Class
