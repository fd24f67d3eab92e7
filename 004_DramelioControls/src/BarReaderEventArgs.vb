' Turns one raw string from a swipe reader into event data. The constructor normalises the text,
' picks a track separator and splits the text into up to three tracks, then hands them to
' ParseISOCreditCardData. The read-only properties expose the resulting fields, and the name and
' number getters return "" instead of Nothing. The track item arrays are split on "^" on first
' access and cached. GetCardType classifies a card number by prefix and length and does not use
' instance state.
Imports System.ComponentModel
Imports System.Text
Imports System.Text.RegularExpressions
Partial Public Class BarReaderEventArgs

    Inherits EventArgs
    Private m_CardType As CardReader.CreditCardType


    Private m_CardHoldername As String


    Private m_ExpDate As Date

    Private m_FirstName As String = ""

    Private m_MiddleName As String


    Private m_LastName As String

    Private m_Nationality As String

    Private m_Notes As String

    Private m_CreditCardNumber As String

    ''' <summary>
    ''' Input exactly as passed to the constructor, before any replacement; Raw holds the normalised
    ''' copy.
    ''' </summary>
    Private RawBase As String

    Private m_CreditCardType As CardReader.CreditCardType

    Private m_ObjectType As SwipeObjectType
    Private m_Tk1Items() As String
    Private m_Tk2Items() As String
    Private m_Tk3Items() As String

    Private Raw As String
    Private Tk1 As String
    Private Tk2 As String
    Private Tk3 As String
    Enum SwipeObjectType
        CreditCard
        GiftCard
        ItemBarCode
        EmployeeCard
        Other = 5
    End Enum

    Sub New(ByVal RawData As String)
        RawBase = RawData
        ' "?" is the separator unless the text has no "?" but does contain ";", so
        ' ";111=22;333=44" splits on ";" into "111=22" and "333=44".
        Dim seperator As String = "?"
        If RawData.IndexOf("?") = -1 AndAlso RawData.IndexOf(";") <> -1 Then
            seperator = ";"
        End If
        ' Runs before splitting, so a "¿" becomes "/" and a Chr(18) is dropped before it can land
        ' inside a track.
        RawData = RawData.Replace("¿", "/")
        RawData = RawData.Replace(Chr(18), "")

        Raw = RawData
        If RawData.IndexOf("B") <> -1 Then
            m_ObjectType = SwipeObjectType.CreditCard
        End If
        If m_ObjectType = SwipeObjectType.CreditCard Then
            ' Empty pieces are removed, so a trailing separator adds no track:
            ' "%B1^DOE/J^25?;1=25?" gives "%B1^DOE/J^25" and ";1=25", which sets Tk1 and Tk2 and
            ' leaves Tk3 Nothing.
            Dim strtkItems() As String = RawData.Split(New Char() {seperator}, StringSplitOptions.RemoveEmptyEntries)
            ' Missing tracks reach the parser as ""; if no pieces remain, the parser is not
            ' called.
            If strtkItems.Length >= 3 Then
                Tk1 = strtkItems(0)
                Tk2 = strtkItems(1)
                Tk3 = strtkItems(2)
                ParseISOCreditCardData(strtkItems(0), strtkItems(1), strtkItems(2))
            ElseIf strtkItems.Length >= 2 Then
                Tk1 = strtkItems(0)
                Tk2 = strtkItems(1)
                ParseISOCreditCardData(strtkItems(0), strtkItems(1), "")
            ElseIf strtkItems.Length >= 1 Then
                Tk1 = strtkItems(0)
                ParseISOCreditCardData(strtkItems(0), "", "")
            End If

        End If

    End Sub


    Public ReadOnly Property CardType() As CardReader.CreditCardType
        Get
            Return m_CardType
        End Get

    End Property

    Public ReadOnly Property CreditCardNumber() As String
        Get
            If m_CreditCardNumber Is Nothing Then Return "" Else Return m_CreditCardNumber
        End Get
    End Property
    Public ReadOnly Property ExpirationDate() As Date
        Get
            Return m_ExpDate
        End Get

    End Property
    Public ReadOnly Property LastName() As String
        Get
            If m_LastName Is Nothing Then Return "" Else Return m_LastName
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
            If m_MiddleName Is Nothing Then Return "" Else Return m_MiddleName
        End Get

    End Property
    Public ReadOnly Property FirstName() As String
        Get
            If m_FirstName Is Nothing Then Return "" Else Return m_FirstName

        End Get

    End Property
    Public ReadOnly Property CreditCardType() As CardReader.CreditCardType
        Get
            Return m_CreditCardType
        End Get
    End Property
    Public ReadOnly Property ObjectType() As BarReaderEventArgs.SwipeObjectType
        Get
            Return m_ObjectType
        End Get
    End Property

    Public ReadOnly Property Tk1Items() As String()
        Get
            ' Split once and cached: "%B1^DOE/J^25" gives the items "%B1", "DOE/J" and "25".
            If m_Tk1Items Is Nothing Then
                m_Tk1Items = Tk1.Split("^"c)
            End If

            Return m_Tk1Items
        End Get
    End Property
    Public ReadOnly Property Tk2Items() As String()
        Get
            If m_Tk2Items Is Nothing Then
                ' A missing track becomes "", which splits into one empty item rather than an
                ' empty array.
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

        Return Encoding.ASCII.GetBytes(source)
    End Function
    ''' <summary>
    ''' Tests prefix and length rules in order and returns the first match, e.g. 16 digits starting
    ''' 6011 give Discover and 13 digits starting 4 give Visa; prefixes 51 to 55 match at any
    ''' length. With no match the function ends without a Return and yields the enum's default
    ''' value.
    ''' </summary>
    Friend Shared Function GetCardType(ByVal cardNumber As String) As CardReader.CreditCardType

        ' An exception from the checks, such as Regex.IsMatch rejecting a Nothing number, is
        ' replaced by a plain Exception with a fixed message and no inner exception.
        Try
            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(34|37)") And cardNumber.Length = 15) Then
                Return CardReader.CreditCardType.Amex
            End If

            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(51|52|53|54|55)")) Then
                Return CardReader.CreditCardType.Master
            End If

            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(4)") And cardNumber.Length = 13) Then
                Return CardReader.CreditCardType.Visa
            End If

            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(300|301|302|303|304|305|36|38)") And cardNumber.Length = 14) Then
                Return CardReader.CreditCardType.DinersClub
            End If
            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(2014|2149)") AndAlso cardNumber.Length = 15) Then
                Return CardReader.CreditCardType.DinersClub
            End If

            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(6011)") AndAlso cardNumber.Length = 16) Then
                Return CardReader.CreditCardType.Discover
            End If
            ' Lengths keep the "3" prefixes apart: 34/37 at 15 digits are Amex, 36/38 at 14 are
            ' DinersClub, and any 16-digit number starting with 3 is JCB.
            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(3)") AndAlso cardNumber.Length = 16) Then
                Return CardReader.CreditCardType.JCB
            End If
            If (System.Text.RegularExpressions.Regex.IsMatch(cardNumber, "^(2131|1800)") AndAlso cardNumber.Length = 15) Then
                Return CardReader.CreditCardType.JCB
            End If



        Catch ex As Exception
            Throw New Exception("Card Type is not defiened")
        End Try

    End Function

End Class
