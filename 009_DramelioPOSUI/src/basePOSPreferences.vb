' Keeps point-of-sale preferences for the current company in shared fields. Most of them are read
' from the preference store on first use and cached; the text and number ones use a sentinel
' value, and the Boolean ones load in one batch through Init. Every setter updates the cached
' field and then writes the value back to the store, so reads after a set never go back to the
' store. A shared timer counts idle minutes and raises LogOffTimeOut once the count reaches
' CloseTableTimeOut. Fixed colors and fonts, and checks on the command line for debug modes,
' complete the class.
Imports Dramelio.API
Imports Dramelio.Common
Imports Dramelio.Common.clsAdContainer
Imports Dramelio.Contacts
Imports Dramelio.Data.DataOperations
''' <summary>
''' All members are Shared, so every caller in the process reads and writes one set of cached
''' preferences, whichever company was current when each value was first loaded.
''' </summary>
Public Class basePOSPreferences
    Inherits Dramelio.Common.GAApplicationSettings

    ''' <summary>
    ''' Sentinel values mark fields that are not loaded yet: -1 here and for m_PrinterFontSize,
    ''' Nothing for the strings and for m_UseHTML5, and Strikeout for m_PrinterFontStyle.
    ''' </summary>
    Shared m_CloseTableTimeOut As Decimal = -1
    Shared m_ExpensesURL As String
    Shared m_UseHTML5 As Boolean? = Nothing
    Private Shared m_CompanyInfo As AddressBook

    Shared m_PrinterFontName As String
    ''' <summary>
    ''' Strikeout serves as the "not loaded" mark. A style saved as exactly Strikeout is therefore
    ''' read from the store again on every get instead of being cached.
    ''' </summary>
    Shared m_PrinterFontStyle As System.Drawing.FontStyle = FontStyle.Strikeout
    Shared m_PrinterFontSize As Integer = -1
    Shared m_PrinterPaperSize As String

    Shared m_PrintHeader1 As String
    Shared m_PrintHeader3 As String
    Shared m_PrintHeader4 As String
    Shared m_PrintFooter1 As String
    Shared m_PrintFooter2 As String
    Shared m_PrintFooter3 As String
    Shared m_PrintFooter4 As String

    Shared m_PrintHeader2 As String
    Public Shared Event LogOffTimeOut()
    ''' <summary>
    ''' The timer is created lazily by StartTimer, and WithEvents lets tmrLog_Tick receive its Tick
    ''' events.
    ''' </summary>
    Shared WithEvents tmrLog As Timer
    ''' <summary>
    ''' This counts the ticks since the last reset; with the one-minute interval that means minutes.
    ''' It is compared against CloseTableTimeOut.
    ''' </summary>
    Shared LogOffCounter As Integer = 0
    ''' <summary>
    ''' Starts at 60 and is replaced from the store only when Init runs. The CategoryHeight getter
    ''' does not call Init, so it returns 60 until something else has triggered Init.
    ''' </summary>
    Shared m_CategoryHeight As Integer = 60


    Public Shared Sub ShowProgress()
        ' A max of -1 is passed when no step count is known; only the overload taking max supplies
        ' a real one.
        ShowBaseProgress(-1, "Updating... Please wait")
    End Sub
    Public Shared Sub ShowProgress(ByVal msg As String)
        ShowBaseProgress(-1, msg)
    End Sub
    Public Shared Sub ShowProgress(ByVal max As Integer)
        ShowBaseProgress(max, "Updating... Please wait")
    End Sub
    Private Delegate Sub ShowProgressDelegate(ByVal max As Integer, ByVal msg As String)
    Private Shared Sub ShowBaseProgressForm(ByVal max As Integer, ByVal msg As String)
    End Sub
    Public Shared Sub ShowBaseProgress(ByVal max As Integer, ByVal msg As String)
        ShowBaseProgressForm(max, msg)
    End Sub
    Private Shared Sub tmrLog_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLog.Tick
        ' Example: with CloseTableTimeOut at 5, the fifth tick makes the counter 5, and 5 >= 5
        ' raises the event. The comparison is against a Decimal, so a timeout of 2.5 fires on the
        ' third tick.
        LogOffCounter = LogOffCounter + 1
        If LogOffCounter >= CloseTableTimeOut Then
            RaiseLogOffEvent()
        End If
    End Sub

    Public Shared Sub RaiseLogOffEvent()
        ' The counter is reset before the event is raised, so the next log-off needs a full
        ' timeout of ticks again even if handlers take time.
        ResetTimer()
        RaiseEvent LogOffTimeOut()
    End Sub
    Public Shared Sub ResetTimer()
        ' Callers invoke this on user activity so that the idle count starts over. It does not
        ' touch the timer itself.
        LogOffCounter = 0
    End Sub
    ''' <summary>
    ''' The timer ticks once a minute, so CloseTableTimeOut counts minutes without activity.
    ''' </summary>
    Public Shared Sub StartTimer()
        ' The timer is built only once. Later calls just zero the count and re-enable the same
        ' instance, so the Tick handler is never attached twice.
        If tmrLog Is Nothing Then tmrLog = New Timer With {.Interval = 60000}
        LogOffCounter = 0
        tmrLog.Enabled = True
    End Sub
    Public Shared Sub StopTimer()
        ' tmrLog exists only after StartTimer has run, so StartTimer must come before this call.
        tmrLog.Enabled = False
        LogOffCounter = 0
    End Sub
    Public Shared ReadOnly Property CompanyInfo() As AddressBook
        Get
            ' Returns Nothing until Init has run, because only Init assigns m_CompanyInfo.
            Return m_CompanyInfo
        End Get
    End Property

    Public Shared Property PrinterFontName() As String
        Get

            If m_PrinterFontName Is Nothing Then
                ' Loaded once per process: a Nothing field triggers a read using "Arial;1;10;" as
                ' the default, and the result stays cached until the setter replaces it.
                m_PrinterFontName = Data.Common.PrefItem.getValue("Font Name", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "Arial;1;10;").Value
            End If
            Return m_PrinterFontName
        End Get
        Set(ByVal value As String)
            m_PrinterFontName = value
            Data.Common.PrefItem.saveValue("Font Name", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrinterFontStyle() As System.Drawing.FontStyle
        Get
            If m_PrinterFontStyle = FontStyle.Strikeout Then
                ' The stored number is converted implicitly to FontStyle, with Regular as the
                ' default when nothing is stored.
                m_PrinterFontStyle = Data.Common.PrefItem.getValue("PrinterFontStyle", Data.GADataType.NumericType, Common.Services.CurrentCompanyID, FontStyle.Regular).Value
            End If
            Return m_PrinterFontStyle
        End Get
        Set(ByVal value As System.Drawing.FontStyle)
            m_PrinterFontStyle = value
            Data.Common.PrefItem.saveValue("PrinterFontStyle", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrinterFontSize() As Integer
        Get
            If m_PrinterFontSize = -1 Then
                ' The value is read as text with "14" as its default and converted implicitly to
                ' Integer. A stored value that is not numeric would fail here.
                m_PrinterFontSize = Data.Common.PrefItem.getValue("Printer Font Size", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "14").Value
            End If
            Return m_PrinterFontSize
        End Get
        Set(ByVal value As Integer)
            m_PrinterFontSize = value
            Data.Common.PrefItem.saveValue("Printer Font Size", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrinterPaperSize() As String
        Get

            If m_PrinterPaperSize Is Nothing Then
                m_PrinterPaperSize = Data.Common.PrefItem.getValue("Paper Size", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "A4").Value
            End If
            Return m_PrinterPaperSize
        End Get
        Set(ByVal value As String)
            m_PrinterPaperSize = value
            Data.Common.PrefItem.saveValue("Paper Size", value, Common.Services.CurrentCompanyID)
        End Set
    End Property

    Public Shared Property PrintHeader1() As String
        Get
            If m_PrintHeader1 Is Nothing Then
                ' Each header and footer line follows the same pattern: it is read lazily, and
                ' only the first line has non-empty default text.
                m_PrintHeader1 = Data.Common.PrefItem.getValue("Check Header 1", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "Welcome to...").Value
            End If
            Return m_PrintHeader1
        End Get
        Set(ByVal value As String)
            m_PrintHeader1 = value
            Data.Common.PrefItem.saveValue("Check Header 1", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintHeader2() As String

        Get
            If m_PrintHeader2 Is Nothing Then
                m_PrintHeader2 = Data.Common.PrefItem.getValue("Check Header 2", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintHeader2
        End Get
        Set(ByVal value As String)
            m_PrintHeader2 = value
            Data.Common.PrefItem.saveValue("Check Header 2", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintHeader3() As String
        Get
            If m_PrintHeader3 Is Nothing Then
                m_PrintHeader3 = Data.Common.PrefItem.getValue("Check Header 3", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintHeader3
        End Get
        Set(ByVal value As String)
            m_PrintHeader3 = value
            Data.Common.PrefItem.saveValue("Check Header 3", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintHeader4() As String
        Get
            If m_PrintHeader4 Is Nothing Then
                m_PrintHeader4 = Data.Common.PrefItem.getValue("Check Header 4", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintHeader4
        End Get
        Set(ByVal value As String)
            m_PrintHeader4 = value
            Data.Common.PrefItem.saveValue("Check Header 4", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintFooter1() As String
        Get
            If m_PrintFooter1 Is Nothing Then
                m_PrintFooter1 = Data.Common.PrefItem.getValue("Check Footer 1", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintFooter1
        End Get
        Set(ByVal value As String)
            m_PrintFooter1 = value
            Data.Common.PrefItem.saveValue("Check Footer 1", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintFooter2() As String
        Get
            If m_PrintFooter2 Is Nothing Then
                m_PrintFooter2 = Data.Common.PrefItem.getValue("Check Footer 2", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintFooter2
        End Get
        Set(ByVal value As String)
            m_PrintFooter2 = value
            Data.Common.PrefItem.saveValue("Check Footer 2", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintFooter3() As String
        Get
            If m_PrintFooter3 Is Nothing Then
                m_PrintFooter3 = Data.Common.PrefItem.getValue("Check Footer 3", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintFooter3
        End Get
        Set(ByVal value As String)
            m_PrintFooter3 = value
            Data.Common.PrefItem.saveValue("Check Footer 3", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintFooter4() As String
        Get
            If m_PrintFooter4 Is Nothing Then
                m_PrintFooter4 = Data.Common.PrefItem.getValue("Check Footer 4", Data.GADataType.TextType, Common.Services.CurrentCompanyID, "").Value
            End If
            Return m_PrintFooter4
        End Get
        Set(ByVal value As String)
            m_PrintFooter4 = value
            Data.Common.PrefItem.saveValue("Check Footer 4", value, Common.Services.CurrentCompanyID)
        End Set
    End Property

    ''' <summary>
    ''' initFlag guards the single batch load in Init. The Boolean fields below are meaningful only
    ''' after that load.
    ''' </summary>
    Shared initFlag As Boolean = False
    Shared m_PrintAfterSettlement As Boolean = False
    Shared m_PrintCopy As Boolean = False
    Shared m_PrintTips As Boolean
    Shared m_PrintChange As Boolean
    Shared m_CloseWindowAfterSend As Boolean
    Shared m_ShowCCNo As Boolean
    Shared m_AcceptGiftCreditCard As Boolean

    Public Shared Sub Init()
        ' The base settings Init runs on every call. Only the block below is limited to the first
        ' call.
        Dramelio.Common.GAApplicationSettings.Init()
        If Not initFlag Then
            ' Each getter of these Boolean properties calls Init, so the first read of any of them
            ' loads all of them at once. The stored keys keep the "m_" prefix of the field names.
            m_PrintAfterSettlement = Data.Common.PrefItem.getValue("m_PrintAfterSettlement", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, True).Value
            m_PrintCopy = Data.Common.PrefItem.getValue("m_PrintCopy", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, False).Value

            m_PrintTips = Data.Common.PrefItem.getValue("m_PrintTips", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, False).Value
            m_PrintChange = Data.Common.PrefItem.getValue("m_PrintChange", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, False).Value
            m_ShowCCNo = Data.Common.PrefItem.getValue("m_ShowCCNo", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, False).Value
            m_CloseWindowAfterSend = Data.Common.PrefItem.getValue("m_CloseWindowAfterSend", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, True).Value

            m_CategoryHeight = Data.Common.PrefItem.getValue("CategoryHeight", Data.GADataType.NumericType, Common.Services.CurrentCompanyID, 60).Value
            m_AcceptGiftCreditCard = Data.Common.PrefItem.getValue("AcceptGiftCreditCard", Data.GADataType.LogicalType, Common.Services.CurrentCompanyID, True).Value
            ' The flag is set before the company and client setup that follows. If that setup
            ' throws, later calls will not retry it, but the Boolean values already loaded stay
            ' valid.
            initFlag = True

            ' Gives CompanyInfo its value; until now the property has returned Nothing.
            m_CompanyInfo = New AddressBook(-1, ContactInfoType.Business, AddressType.Business, Nothing)
            ' The return values of the three default-client lookups are not kept.
            Dramelio.POS.Tables.Table.GetDefaultClient(TableType.Carry)
            Dramelio.POS.Tables.Table.GetDefaultClient(TableType.Dine_In)
            Dramelio.POS.Tables.Table.GetDefaultClient(TableType.WholeSale)
        End If
    End Sub

    Public Shared Property PrintAfterSettlement() As Boolean
        Get
            ' Calling Init here means the cached value is always loaded before it is returned.
            ' After the first call, Init does only the base initialization.
            Init()
            Return m_PrintAfterSettlement
        End Get
        Set(ByVal value As Boolean)
            ' Setting a value without a prior get skips Init, and Init does not overwrite the
            ' value later, because it loads only while initFlag is False.
            m_PrintAfterSettlement = value
            Data.Common.PrefItem.saveValue("m_PrintAfterSettlement", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintCopy() As Boolean
        Get
            Init()
            Return m_PrintCopy
        End Get
        Set(ByVal value As Boolean)
            m_PrintCopy = value
            Data.Common.PrefItem.saveValue("m_PrintCopy", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintTipes() As Boolean
        Get
            Init()
            Return m_PrintTips
        End Get
        Set(ByVal value As Boolean)
            m_PrintTips = value
            Data.Common.PrefItem.saveValue("m_PrintTips", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property PrintChange() As Boolean
        Get
            Init()
            Return m_PrintChange
        End Get
        Set(ByVal value As Boolean)
            m_PrintChange = value
            Data.Common.PrefItem.saveValue("m_PrintChange", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property CloseWindowAfterSend() As Boolean
        Get
            Init()
            Return m_CloseWindowAfterSend
        End Get
        Set(ByVal value As Boolean)
            m_CloseWindowAfterSend = value
            Data.Common.PrefItem.saveValue("m_CloseWindowAfterSend", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property ShowCCNo() As Boolean
        Get
            Init()
            Return m_ShowCCNo
        End Get
        Set(ByVal value As Boolean)
            m_ShowCCNo = value
            Data.Common.PrefItem.saveValue("m_ShowCCNo", value, Common.Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property AcceptGiftCreditCard() As Boolean
        Get
            Init()
            Return m_AcceptGiftCreditCard
        End Get
        Set(ByVal value As Boolean)
            m_AcceptGiftCreditCard = value
            ' This saves the field just assigned, which holds the same value as value.
            Data.Common.PrefItem.saveValue("AcceptGiftCreditCard", m_AcceptGiftCreditCard, Common.Services.CurrentCompanyID)
        End Set
    End Property

    Public Shared ReadOnly Property DefaultLighterBackColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(CType(78, Byte), CType(105, Byte), CType(131, Byte))
        End Get
    End Property
    Public Shared ReadOnly Property DefaultSelLighterBackColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(CType(61, Byte), CType(104, Byte), CType(147, Byte))
        End Get
    End Property

    Public Shared ReadOnly Property DefaultBackColor() As System.Drawing.Color
        Get
            Return System.Drawing.Color.FromArgb(CType(89, Byte), CType(105, Byte), CType(122, Byte))
        End Get
    End Property
    Public Shared ReadOnly Property DefaultForeColor() As System.Drawing.Color
        Get
            Return Color.White
        End Get
    End Property

    Public Shared ReadOnly Property DefaultSelBackColor() As System.Drawing.Color
        Get
            Return Color.LightSlateGray
        End Get
    End Property
    Public Shared ReadOnly Property DefaultSelForeColor() As System.Drawing.Color
        Get
            Return Color.Yellow
        End Get
    End Property
    Public Shared ReadOnly Property DefaultFont() As System.Drawing.Font
        Get
            ' A new Font is created on every call, so each caller owns the instance it receives.
            Return New Font("Tahoma", 9)
        End Get

    End Property
    Public Shared ReadOnly Property DefaultAdminFont() As System.Drawing.Font
        Get
            Return New Font("Tahoma", 8)
        End Get

    End Property

    Public Shared ReadOnly Property IsMasterDebug() As Boolean
        Get
            Dim computerName As String = My.Computer.Name.ToLower()
            ' Both conditions are required: the command line must contain the token in any letter
            ' case, and the machine name in lower case must match one of the two names.
            Return Command().ToLower().Trim().IndexOf("debugingbyowner") >= 0 AndAlso (computerName = "devstation" Or computerName = "devstation2")
        End Get
    End Property


    ''' <summary>
    ''' Returns False when the command line contains any one of four debug tokens, and True
    ''' otherwise. Each check re-reads and lowercases the whole command line.
    ''' </summary>
    Public Shared ReadOnly Property IsNormalMode() As Boolean
        Get
            If Command().ToLower().Trim().IndexOf("debugingbyowner") >= 0 Then
                Return False
            Else
                If Command().ToLower().Trim().IndexOf("debugingbynogui") >= 0 Then
                    Return False
                End If
                If Command().ToLower().Trim().IndexOf("debugingbynomax") >= 0 Then
                    Return False
                End If
                If Command().ToLower().Trim().IndexOf("debugingbynotopmost") >= 0 Then
                    Return False
                End If
                Return True
            End If
        End Get
    End Property
    Public Shared Property ExpensesURL As String
        Get
            ' In VB, comparing a String to Nothing with = is also True for "", so an empty stored
            ' URL is read again on every call.
            If m_ExpensesURL = Nothing Then
                ' Without a connection string the getter returns Nothing and caches nothing, so
                ' the store is tried again once a connection string exists.
                If Services.ConnectionString = "" Then Return Nothing
                m_ExpensesURL = Data.Common.PrefItem.getValue("ExpensesURL", Data.GADataType.TextType, Services.CurrentCompanyID, "http://localhost:8722/DT_Expenses.html").Value

            End If
            Return m_ExpensesURL
        End Get
        Set(ByVal value As String)
            m_ExpensesURL = value
            Data.Common.PrefItem.saveValue("ExpensesURL", value, Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property UseHTML5 As Boolean?
        Get
            If Not m_UseHTML5.HasValue Then
                ' Without a connection string the getter returns Nothing, leaving the value not
                ' loaded, so callers must handle a Boolean? with no value.
                If Services.ConnectionString = "" Then Return Nothing
                m_UseHTML5 = Data.Common.PrefItem.getValue("UseHTML5", Data.GADataType.LogicalType, Services.CurrentCompanyID, False).Value

            End If
            Return m_UseHTML5
        End Get
        Set(ByVal value As Boolean?)
            m_UseHTML5 = value
            ' Setting Nothing clears the cache, so the next get reads from the store again.
            Data.Common.PrefItem.saveValue("UseHTML5", value, Services.CurrentCompanyID)
        End Set
    End Property
    Public Shared Property CloseTableTimeOut As Decimal
        Get
            If m_CloseTableTimeOut = -1 Then
                ' Without a connection string the getter returns 10 but leaves the field at -1, so
                ' once a connection exists the stored value, or the default of 5, takes over. The
                ' idle timer compares its minute count against this value.
                If Services.ConnectionString = "" Then Return 10
                m_CloseTableTimeOut = Data.Common.PrefItem.getValue("CloseTableTimeOut", Data.GADataType.DecimalType, Services.CurrentCompanyID, 5).Value

            End If
            Return m_CloseTableTimeOut
        End Get
        Set(ByVal value As Decimal)
            m_CloseTableTimeOut = value
            Data.Common.PrefItem.saveValue("CloseTableTimeOut", value, Services.CurrentCompanyID)
        End Set
    End Property

    Public Shared Property CategoryHeight As Integer
        Get
            Return m_CategoryHeight
        End Get
        Set(ByVal value As Integer)
            m_CategoryHeight = value
            ' This call uses a different saveValue overload from the other setters: it passes
            ' False before the company ID.
            Data.Common.PrefItem.saveValue("CategoryHeight", value, False, Common.Services.CurrentCompanyID)
            ' Drops the cached full category list so that it does not keep data from before the
            ' height change.
            Common.Caching.CacheStorage.ResetItem(Common.Caching.CacheItemStatusType.CategoryListAll)
        End Set
    End Property


End Class
