' Turns one raw magnetic-stripe read into card fields carried by an event. Both constructors split
' the raw text into up to three track strings, on ';' when an 'E' appears in the first four
' characters and otherwise on '?'. They then call ParseISOCreditCardData, which runs
' SetCardNumber, SetExpDate and ParseName to fill the private fields read by the properties. Track
' 1 must be non-empty or construction throws. The single-argument constructor leaves the parent
' control and the raw track copies unset, so RaiseDataNeededEvent stays False and Notes holds only
' separators and track 3.
Imports System.Text
Imports System.Text.RegularExpressions
Public Class CardReaderEventArgs
    Inherits EventArgs
    ''' <summary>
    ''' CardType returns this field, while SetCardNumber stores the detected type in
    ''' m_CreditCardType.
    ''' </summary>
    Private m_CardType As Dramelio.Controls.CardReader.CreditCardType
    ''' <summary>
    ''' Holds the last day of the expiry month. It stays Date.MinValue when no parse succeeds.
    ''' </summary>
    Friend m_ExpDate As Date
    ''' <summary>
    ''' Starts as "" so ParseName can call IndexOf on it when the name field has no '/'.
    ''' </summary>
    Private m_FirstName As String = ""
    Private m_MiddleName As String
    Private m_LastName As String
    Private m_Nationality As String
    Private m_Notes As String
    ''' <summary>
    ''' Set by SetCardNumber and possibly replaced in ParseISOCreditCardData. Set to "" after
    ''' parsing, it makes construction throw.
    ''' </summary>
    Friend m_CreditCardNumber As String
    Private RawBase As String
    ''' <summary>
    ''' Stays Nothing from the single-argument constructor. Only when it is set can
    ''' RaiseDataNeededEvent become True.
    ''' </summary>
    Dim parentControl As CardReader

    Private m_CreditCardType As CardReader.CreditCardType
    Private m_ObjectType As SwipeObjectType

    ''' <summary>
    ''' Lazy caches filled by the Tk1Items, Tk2Items and Tk3Items properties on first read.
    ''' </summary>
    Private m_Tk1Items() As String
    Private m_Tk2Items() As String
    Private m_Tk3Items() As String
    Private Raw As String
    ''' <summary>
    ''' Track texts with their leading sentinel characters removed, while RawTk1 and RawTk2 keep the
    ''' segments as split for building Notes.
    ''' </summary>
    Public Tk1 As String
    Public RawTk1 As String
    Public RawTk2 As String
    Public Tk2 As String
    Private Tk3 As String

    Enum SwipeObjectType
        CreditCard
        GiftCard
        ItemBarCode
        EmployeeCard
        ''' <summary>
        ''' Other is pinned to 5, and the first four members take 0 to 3. Both constructors always
        ''' assign CreditCard.
        ''' </summary>
        Other = 5
    End Enum

    Public Sub New(ByVal sender As CardReader, ByVal RawData As String)
        RawBase = RawData
        parentControl = sender
        Dim Delimter As String

        ' An "E" in the first four characters selects ';' splitting, and both tracks take the
        ' second segment; without one they stay unset and the swipe is refused below. Input
        ' shorter than four characters throws here.
        If RawBase.Substring(0, 4).IndexOf("E") > -1 Then
            Dim TkItems() As String = RawData.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            If TkItems.Length >= 2 Then
                Tk1 = TkItems(1)
                Tk2 = TkItems(1)
            End If
        Else
            'For Credit Card
            Dim TkItems() As String = RawData.Split(New Char() {"?"c}, StringSplitOptions.RemoveEmptyEntries)
            ' This happens only when the input is made entirely of '?' characters.
            If TkItems.Length = 0 Then
                Throw New Exception("Error Reading the card tracks")
            End If
            If TkItems.Length >= 1 Then
                ' Substring(2) drops the first two characters of the segment. For example,
                ' "%B4111^DOE/JOHN^2512" becomes "4111^DOE/JOHN^2512".
                Tk1 = TkItems(0).Substring(2)
                RawTk1 = TkItems(0)
                ' Replace strips every line break in the segment, not only the trailing one.
                If RawTk1.EndsWith(vbNewLine) Then RawTk1 = RawTk1.Replace(vbNewLine, "")
            End If
            If TkItems.Length >= 2 Then
                ' A second segment shorter than 10 characters, followed by a third containing '=',
                ' makes the third serve as track 2, while RawTk2 still keeps the short second
                ' segment.
                If TkItems.Length >= 3 AndAlso TkItems(1).Length < 10 AndAlso TkItems(2).IndexOf("=") > -1 Then
                    Tk2 = TkItems(2).Substring(1)
                    RawTk2 = TkItems(1)
                Else
                    ' Substring(1) drops the leading ';' of track 2, so ";4111=2512" gives
                    ' "4111=2512".
                    Tk2 = TkItems(1).Substring(1)
                    RawTk2 = TkItems(1)
                End If
                If RawTk2.EndsWith(vbNewLine) Then RawTk2 = RawTk2.Replace(vbNewLine, "")
            End If

            If TkItems.Length >= 3 Then
                ' The third segment is also kept as track 3, even when it was just taken as track
                ' 2.
                Tk3 = TkItems(2).Substring(1)
            End If
        End If
        Delimter = "?"

        Raw = RawData
        m_ObjectType = SwipeObjectType.CreditCard
        ParseISOCreditCardData(Tk1, Tk2, Tk3)
    End Sub
    ''' <summary>
    ''' Uses the same split rules as the other constructor but records no parent and no RawTk1 or
    ''' RawTk2.
    ''' </summary>
    Public Sub New(ByVal RawData As String)
        RawBase = RawData
        Dim Delimter As String
        If RawBase.Substring(0, 4).IndexOf("E") > -1 Then
            Dim TkItems() As String = RawData.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
            If TkItems.Length >= 2 Then
                Tk1 = TkItems(1)
                Tk2 = TkItems(1)
            End If
        Else
            'For Credit Card
            Dim TkItems() As String = RawData.Split(New Char() {"?"c}, StringSplitOptions.RemoveEmptyEntries)
            If TkItems.Length = 0 Then
                Throw New Exception("Error Reading the card tracks")
            End If
            If TkItems.Length >= 1 Then
                Tk1 = TkItems(0).Substring(2)
            End If
            If TkItems.Length >= 2 Then
                If TkItems.Length >= 3 AndAlso TkItems(1).Length < 10 AndAlso TkItems(2).IndexOf("=") > -1 Then
                    Tk2 = TkItems(2).Substring(1)
                Else
                    Tk2 = TkItems(1).Substring(1)
                End If
            End If

            If TkItems.Length >= 3 Then
                Tk3 = TkItems(2).Substring(1)
            End If
        End If
        Delimter = "?"

        Raw = RawData
        m_ObjectType = SwipeObjectType.CreditCard
        ParseISOCreditCardData(Tk1, Tk2, Tk3)
    End Sub
    Public ReadOnly Property CardType() As CardReader.CreditCardType
        Get
            Return Me.m_CardType
        End Get
    End Property
    Public ReadOnly Property CreditCardNumber() As String
        Get
            ' IIf returns Object, which is converted back to String, so a missing number reads as
            ' "".
            Return IIf(m_CreditCardNumber Is Nothing, "", m_CreditCardNumber)
        End Get
    End Property
    Public ReadOnly Property ExpirationDate() As Date
        Get
            Return m_ExpDate
        End Get
    End Property
    Public ReadOnly Property LastName() As String
        Get
            Return IIf(m_LastName Is Nothing, "", m_LastName)
        End Get
    End Property
    Public ReadOnly Property Nationality() As String
        Get
            Return m_Nationality
        End Get
    End Property
    Public ReadOnly Property Notes() As String
        Get
            Return m_Notes
        End Get
    End Property
    Public ReadOnly Property MiddleName() As String
        Get
            Return IIf(m_MiddleName Is Nothing, "", m_MiddleName)
        End Get
    End Property
    Public ReadOnly Property FirstName() As String
        Get
            Return IIf(m_FirstName Is Nothing, "", m_FirstName)
        End Get
    End Property

    ''' <summary>
    ''' Uses '=' as the delimiter when Tk1 has one, otherwise '^'. It takes the text after the last
    ''' delimiter and parses its first four characters as YYMM. For example,
    ''' "4111^DOE/JOHN^25121010" yields "2512". Track 3 is tried only when that fails and track 3 is
    ''' longer than 10 characters.
    ''' </summary>
    Private Sub SetExpDate()
        Dim Delimter As String = "^"
        If Tk1.IndexOf("=") > -1 Then Delimter = "="
        Dim str As String = Tk1
        If Tk1.LastIndexOf(Delimter) > -1 Then
            str = Tk1.Substring(Tk1.LastIndexOf(Delimter))
        End If
        str = str.Replace(Delimter, "")
        If Not ParseExpDate(str) Then
            If Tk3 IsNot Nothing AndAlso Tk3.Length > 10 Then
                ParseExpDateFromSndTK(Tk3)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Reads YY then MM, adds 2000 to the year, and gives the month's last day by adding one month
    ''' and subtracting a day. For example, "2512" becomes 1 Dec 2025, then 1 Jan 2026, then 31 Dec
    ''' 2025. A short string, a non-digit or a month outside 1 to 12 throws inside the Try and
    ''' returns False, leaving m_ExpDate unchanged.
    ''' </summary>
    Private Function ParseExpDate(ByVal str As String) As Boolean
        Dim Year As Integer
        Dim Month As Integer
        Try
            Dim Items As String = (str).Substring(0, 4)
            ' The string is converted to Integer implicitly, so non-numeric text throws here and
            ' lands in the Catch.
            Year = Items.Substring(0, 2)
            Month = Items.Substring(2, 2)
            Year = Year + 2000
            m_ExpDate = (New Date(Year, Month, 1).AddMonths(1)).AddDays(-1)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works like ParseExpDate but starts after the first '=' when one is present.
    ''' </summary>
    Private Function ParseExpDateFromSndTK(ByVal str As String) As Boolean
        Dim Year As Integer
        Dim Month As Integer
        Dim end_s As Integer
        Try
            end_s = str.IndexOf("=")
            If end_s > -1 Then
                str = str.Substring(end_s + 1)
            End If
            Dim Items As String = (str).Substring(0, 4)
            Year = Items.Substring(0, 2)
            Month = Items.Substring(2, 2)
            Year = Year + 2000
            m_ExpDate = (New Date(Year, Month, 1).AddMonths(1)).AddDays(-1)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function GetTExpDateTK1() As Boolean

    End Function
    ''' <summary>
    ''' Reads YYMM after the first '=' of Tk2 using TryParse. A month that parses as 0 returns True
    ''' without touching m_ExpDate. A month above 12 makes the DateTime constructor throw, which
    ''' returns False.
    ''' </summary>
    Private Function GetTExpDateTK2() As Boolean
        Dim Year As Integer
        Dim Month As Integer
        Dim strYear As String
        Dim tempTk2 As String
        Dim rv As DateTime
        Try
            tempTk2 = Tk2
            If Not tempTk2.IndexOf("=") > -1 Then
                Return False
            End If
            tempTk2 = tempTk2.Substring(tempTk2.IndexOf("=") + 1)
            Dim tempTkitem As String = tempTk2

            ' With two or fewer characters after '=', strYear stays Nothing and the method returns
            ' True without setting a date.
            If tempTkitem.Length > 2 Then
                strYear = tempTkitem.Substring(0, 2)
            End If

            If strYear IsNot Nothing Then
                Year = 0
                Int32.TryParse(tempTkitem.Substring(0, 2), Year)
                Month = 0
                Int32.TryParse(tempTkitem.Substring(2, 2), Month)
                'Trying to Parse
                If String.IsNullOrEmpty(Tk2) AndAlso Month > 12 Then
                    Month = 12
                End If

                Year = Year + 2000
                If Month > 0 Then
                    rv = New DateTime(Year, Month, 1)
                    m_ExpDate = (rv.AddMonths(1)).AddDays(-1)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Takes exactly four characters after the first '=' of Tk3, and throws into the Catch when
    ''' fewer remain. Months above 12 are clamped, so "2513" gives 31 Dec 2025.
    ''' </summary>
    Private Function GetTExpDateTK3() As Boolean
        Dim Year As Integer
        Dim Month As Integer
        Dim strmonth As String
        Dim tempTk3 As String
        Dim rv As DateTime
        Try
            tempTk3 = Tk3
            If tempTk3.IndexOf("=") = -1 Or tempTk3.Length < 4 Then
                Return False
            End If

            tempTk3 = tempTk3.Substring(tempTk3.IndexOf("=") + 1, 4)

            If tempTk3.Length > 2 Then
                strmonth = tempTk3.Substring(0, 2)
            End If

            If strmonth IsNot Nothing Then
                Year = 0
                Int32.TryParse(tempTk3.Substring(0, 2), Year)
                Month = 0
                Int32.TryParse(tempTk3.Substring(2, 2), Month)
                If Month > 12 Then
                    Month = 12
                End If
                Year = Year + 2000
                If Month > 0 Then
                    rv = New DateTime(Year, Month, 1)
                    m_ExpDate = (rv.AddMonths(1)).AddDays(-1)
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unlike the Tk2 and Tk3 readers, this one returns False when the month parses as 0.
    ''' </summary>
    Private Function ParseExpDateE1(ByVal str As String) As Boolean
        Dim Year As Integer
        Dim Month As Integer
        Dim strmonth As String
        Dim rv As DateTime
        Try
            If str.IndexOf("=") > -1 Then
                str = str.Substring(str.IndexOf("=") + 1)
            End If
            Dim Expdate As String = str
            If Expdate.Length > 2 Then
                strmonth = Expdate.Substring(0, 2)
            End If

            If strmonth IsNot Nothing Then
                Year = 0
                Int32.TryParse(Expdate.Substring(0, 2), Year)
                Month = 0
                Int32.TryParse(Expdate.Substring(2, 2), Month)

                'Trying To parse
                If String.IsNullOrEmpty(Tk2) AndAlso Month > 12 Then
                    Month = 12
                    If CDbl(Expdate.Substring(3, 1)) = 0 Then
                        Expdate = Expdate.Substring(2, 1)
                    End If
                    Int32.TryParse(Expdate, Month)
                End If

                Year = Year + 2000
                If Month > 0 Then
                    rv = New DateTime(Year, Month, 1)
                    m_ExpDate = (rv.AddMonths(1)).AddDays(-1)
                Else
                    Return False
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Splits at the first '/' into last and first name, so "DOE/JOHN" gives last name DOE and
    ''' first name JOHN. Without '/', the whole text becomes the last name and the first name keeps
    ''' its previous value.
    ''' </summary>
    Private Sub ParseName(ByVal str As String)
        Dim dt As String

        m_LastName = str
        dt = str
        If dt.IndexOf("/") > -1 Then
            m_FirstName = dt.Substring(dt.IndexOf("/") + 1)
            m_LastName = dt.Substring(0, dt.IndexOf("/"))
        End If
        ' When the first name still carries '=' data, it is cut at the first double space.
        If m_FirstName.IndexOf("=") > -1 Then
            Dim doubleSpaceIndex As Integer = m_FirstName.IndexOf("  ")
            If doubleSpaceIndex > -1 Then
                m_FirstName = m_FirstName.Substring(0, doubleSpaceIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes the first '^' field of Tk1, lowercased, with every 'b' and 'e' removed. For example,
    ''' "B4111111111111111^..." gives "4111111111111111". A result under 10 characters is replaced
    ''' by Tk2 up to its first '='.
    ''' </summary>
    Private Sub SetCardNumber()
        Dim Delimter As String = "^"
        Dim TkItems() As String
        TkItems = Tk1.Trim.Split(Delimter.ToCharArray)
        If TkItems.Length < 1 Then
            Throw New Exception("Error reading creadit card, Invalid Track 1 Data")
        End If
        'Now setting the card number
        m_CreditCardNumber = TkItems(0).ToLower.Replace("b", "").Replace("e", "")
        If m_CreditCardNumber.Length < 10 Then
            'Credit Card number is invalid
            'Taking the number from the tk2
            Delimter = "="
            Dim nc As String = Tk2
            If Tk2.IndexOf(Delimter) > -1 Then
                nc = Tk2.Substring(0, Tk2.IndexOf(Delimter))
            End If
            m_CreditCardNumber = nc
        End If

        m_CreditCardType = GetCardType(m_CreditCardNumber)
    End Sub


    ''' <summary>
    ''' The parameters shadow the fields of the same names, while SetCardNumber and SetExpDate read
    ''' the fields.
    ''' </summary>
    Private Sub ParseISOCreditCardData(ByVal Tk1 As String, ByVal Tk2 As String, ByVal Tk3 As String)
        Try
            If Tk1 Is Nothing OrElse Tk1 = "" Then
                Throw New Exception("Error reading creadit card, Invalid track 1 data")
            End If
            ' Notes is built as RawTk1, '?', RawTk2, '?' and then track 3.
            m_Notes = RawTk1 & "?"
            Dim Delimter As String = "^"
            Dim TkItems() As String
            TkItems = Tk1.Trim.Split(Delimter.ToCharArray)
            If TkItems.Length < 1 Then
                Throw New Exception("Error reading creadit card, Invalid Track 1 Data")
            End If
            'Now setting the card number
            SetCardNumber()

            ' With only two '^' fields, the name and trailing data share the second field, so they
            ' are separated into slots 1 and 2. For example, "4111^DOE/JOHN=2512" first becomes
            ' "DOE/JOHN=" and "2512". It then becomes "DOE/JOHN" and "=".
            If TkItems.Length = 2 Then
                If TkItems(1).IndexOf("=") > -1 Then
                    Dim ntext As String = TkItems(1).Substring(TkItems(1).IndexOf("=") + 1)
                    ReDim Preserve TkItems(2)
                    TkItems.SetValue(TkItems(1).Replace(ntext, ""), 1)
                    TkItems.SetValue(ntext, 2)
                End If
                ' This step runs only when the field holds a character outside letters, digits,
                ' space and '/'.
                If TkItems(1).Length > GetNameOutOfField(TkItems(1)).Length Then
                    Dim ntext As String = GetNameOutOfField(TkItems(1))
                    ReDim Preserve TkItems(2)
                    TkItems.SetValue(TkItems(1).Replace(ntext, ""), 2)
                    TkItems.SetValue(ntext, 1)
                End If
            End If

            SetExpDate()
            If TkItems.Length > 1 Then
                ParseName(TkItems(1))
            End If
            Dim tempCreditCardNumber As Long

            ' A number that does not parse as Int64, because it holds letters or spaces or is too
            ' long, is replaced by the part of Tk2 before '='.
            If Not Int64.TryParse(m_CreditCardNumber, tempCreditCardNumber) AndAlso Not String.IsNullOrEmpty(Tk2) AndAlso Tk2.IndexOf("=") > -1 Then
                m_CreditCardNumber = Tk2.Substring(0, Tk2.IndexOf("="))
            End If
            m_Notes &= RawTk2 & "?" & Tk3

            ' Date.MinValue means no expiry parse succeeded.
            If (m_ExpDate < Date.Today Or m_ExpDate = Date.MinValue) And Not parentControl Is Nothing Then
                Me.RaiseDataNeededEvent = True
            End If
        Catch ex As Exception
            ' Logs the failure and rethrows the same exception with its stack intact.
            CardReader.WriteToLogFile("Event ARgs Parsing Error :" & vbNewLine & ex.Message & _
                 vbNewLine & vbNewLine & _
            ex.StackTrace & "-----")
            Throw
        End Try
        ' This check sits outside the Try, so an empty number throws without being logged.
        If m_CreditCardNumber = "" Then
            Throw New Exception("Error Reading the credit card")
        End If


    End Sub

    ''' <summary>
    ''' Returns the prefix of the value up to the first character, compared in lowercase, that is
    ''' not a letter, digit, space or '/'. It returns the whole value when all characters pass,
    ''' including "". For example, "DOE/JOHN=2512" gives "DOE/JOHN".
    ''' </summary>
    Private Function GetNameOutOfField(ByVal fldvalue As String) As String

        Dim regEx As String = "qwertyuiopasdfghjklzxcvbnm /1234567890"
        Dim str As String
        str = fldvalue.ToLower
        Dim itemList() As Char = str.ToCharArray()
        For i As Integer = 0 To itemList.Length - 1
            If regEx.IndexOf(itemList(i)) > -1 Then
            Else
                GetNameOutOfField = fldvalue.Substring(0, i)
                Exit Function
            End If
        Next
        If GetNameOutOfField Is Nothing Then
            GetNameOutOfField = fldvalue
        End If
    End Function

    Public ReadOnly Property CreditCardType() As CardReader.CreditCardType
        Get
            Return m_CreditCardType
        End Get
    End Property

    Public ReadOnly Property ObjectType() As SwipeObjectType
        Get
            Return m_ObjectType
        End Get
    End Property
    ''' <summary>
    ''' Split on '^' once and cached. A track that was not read gives one empty item.
    ''' </summary>
    Public ReadOnly Property Tk1Items() As String()
        Get
            If m_Tk1Items Is Nothing Then
                ' Tk1 is not null-guarded like the other tracks, because construction throws
                ' unless it is non-empty.
                m_Tk1Items = Tk1.Split("^"c)
            End If
            Return m_Tk1Items
        End Get
    End Property
    Public ReadOnly Property Tk2Items() As String()
        Get
            If m_Tk2Items Is Nothing Then
                m_Tk2Items = If(Tk2, "").Split("^"c)
            End If
            Return m_Tk2Items
        End Get
    End Property
    Public ReadOnly Property Tk3Items() As String()
        Get
            If m_Tk3Items Is Nothing Then
                m_Tk3Items = If(Tk3, "").Split("^"c)
            End If
            Return m_Tk3Items
        End Get
    End Property

    Private Shared Function StringToByteArray(ByVal source As String) As Byte()
        ' ASCII encoding turns any non-ASCII character into '?'.
        Return Encoding.ASCII.GetBytes(source)
    End Function

    ''' <summary>
    ''' Set to True only in ParseISOCreditCardData, for a past or missing expiry with a parent
    ''' control.
    ''' </summary>
    Public Property RaiseDataNeededEvent As Boolean

    Private Sub DataNeededRecieved(ByVal sender As Object, ByVal e As Dramelio.Controls.CardReaderDataNeededEventArgs)

    End Sub

    ''' <summary>
    ''' Tests prefixes in order and returns on the first match, checking length for every brand
    ''' except Master. For example, "6011000000000004" (16 digits) gives Discover. When nothing
    ''' matches, the function returns the enum's default value. A Nothing number makes Regex throw,
    ''' and that is rethrown as a general exception.
    ''' </summary>
    Friend Shared Function GetCardType(ByVal cardNumber As String) As CardReader.CreditCardType
        Try
            If Regex.IsMatch(cardNumber, "^(34|37)") And cardNumber.Length = 15 Then
                Return CardReader.CreditCardType.Amex
            End If
            If Regex.IsMatch(cardNumber, "^(51|52|53|54|55)") Then
                Return CardReader.CreditCardType.Master
            End If
            If Regex.IsMatch(cardNumber, "^(4)") And cardNumber.Length = 13 Then
                Return CardReader.CreditCardType.Visa
            End If
            If Regex.IsMatch(cardNumber, "^(300|301|302|303|304|305|36|38)") And cardNumber.Length = 14 Then
                Return CardReader.CreditCardType.DinersClub
            End If
            If Regex.IsMatch(cardNumber, "^(2014|2149)") And cardNumber.Length = 15 Then
                Return CardReader.CreditCardType.DinersClub
            End If
            If Regex.IsMatch(cardNumber, "^(6011)") And cardNumber.Length = 16 Then
                Return CardReader.CreditCardType.Discover
            End If
            If Regex.IsMatch(cardNumber, "^(3)") And cardNumber.Length = 16 Then
                Return CardReader.CreditCardType.JCB
            End If
            If Regex.IsMatch(cardNumber, "^(2131|1800)") And cardNumber.Length = 15 Then
                Return CardReader.CreditCardType.JCB
            End If
        Catch ex As Exception
            Throw New Exception("Card Type is not defiened")
        End Try
    End Function
End Class
