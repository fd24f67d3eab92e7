' Stand-in for QuickBooks' QBFC 7.0 session manager and the QuickBooks host behind it (neither can be had
' here). A plain in-process host: sessions open and close on a company (the file given to BeginSession, or
' the open one); a host query answers with the supported qbXML versions; each Append...Rq of a request set
' is answered in the response list with a status code, message and detail built from that request: adds
' store a record with a new ListID or TxnID (refused when a customer or vendor they name is not in the
' company), mods change it, queries return what the company holds, TxnDel removes it; a new company holds
' QuickBooks' default terms and customer message. Error recovery has nothing to recover. The request and
' response objects are one generic element tree (as qbXML is), shown to the caller through whichever
' QBFC7Lib interface it asks for.
Imports System.Globalization
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Messaging
Imports System.Runtime.Remoting.Proxies
Imports System.Text.RegularExpressions

Namespace QBFC7Lib
    <Guid("FC3C4882-C13E-46E7-96F1-CEE3133207B7"), ProgId("QBFC7.QBSessionManager")>
    Public Class QBSessionManager
        Private Connected As Boolean
        Private Company As QBCompany
        Private ReadOnly RecoveryID As New QBElement("ErrorRecoveryID")

        Public Property EnableErrorRecovery As Boolean
        Public Property SaveAllMsgSetRequestInfo As Boolean

        Public ReadOnly Property ErrorRecoveryID As IQBGUIDType
            Get
                Return RecoveryID.Proxy
            End Get
        End Property

        ''' <summary>
        ''' OpenConnection here only sets a flag and ignores the application ID and name, unlike
        ''' QBFC, which connects to a running QuickBooks and registers the application under them.
        ''' </summary>
        Public Sub OpenConnection(appID As String, appName As String)
            Connected = True
        End Sub

        ''' <summary>
        ''' openMode is ignored here, unlike QBFC, where it sets single-user or multi-user access to
        ''' the company file.
        ''' </summary>
        Public Sub BeginSession(qbFile As String, openMode As ENOpenMode)
            If Not Connected Then Throw New COMException("A connection to QuickBooks has not been opened.")
            Company = QBCompany.Open(qbFile)
        End Sub

        Public Sub EndSession()
            Company = Nothing
        End Sub

        Public Sub CloseConnection()
            Company = Nothing : Connected = False
        End Sub

        ''' <summary>
        ''' country is ignored here, unlike QBFC, where it selects the US, Canadian or UK edition of
        ''' the request set.
        ''' </summary>
        Public Function CreateMsgSetRequest(country As String, majorVersion As Short, minorVersion As Short) As Object
            Dim r As New QBElement("MsgSetRequest")
            r.Kid("Version").Value = majorVersion & "." & minorVersion
            Return r.Proxy
        End Function

        Public Function DoRequests(request As Object) As Object
            If Company Is Nothing Then Throw New COMException("A QuickBooks session has not been begun.")
            Return Company.DoRequests(QBElement.Of(request))
        End Function

        Public Sub ClearErrorRecovery()
        End Sub

        Public Function IsErrorRecoveryInfo() As Boolean
            Return False
        End Function

        ''' <summary>Nothing is stored, so the status is 9002 (no stored response) with no responses.</summary>
        Public Function GetErrorRecoveryStatus() As Object
            Dim r As New QBElement("MsgSetResponse", True)
            r.Kid("Attributes").Kid("MessageSetStatusCode").Value = "9002"
            r.Kid("ResponseList")
            Return r.Proxy
        End Function

        ''' <summary>
        ''' This always returns an empty request, whatever SaveAllMsgSetRequestInfo says, unlike
        ''' QBFC, which hands back the request set it saved for error recovery.
        ''' </summary>
        Public Function GetSavedMsgSetRequest() As Object
            Return New QBElement("MsgSetRequest").Proxy
        End Function
    End Class

    ''' <summary>A company file the host keeps: its list records and transactions, in the order added.</summary>
    Public Class QBCompany
        ''' <summary>The qbXML versions the host supports (a host query answers with these).</summary>
        Public Shared SupportedVersions As New List(Of String) From {"1.0", "1.1", "2.0", "2.1", "3.0", "4.0", "4.1", "5.0", "6.0", "7.0"}
        Private Shared ReadOnly Companies As New Dictionary(Of String, QBCompany)(StringComparer.OrdinalIgnoreCase)
        Private Shared OpenFile As String = ""
        Private Shared ReadOnly TxnKinds As String() = {"Invoice", "Bill", "BillPaymentCheck", "Check", "Deposit", "ReceivePayment", "JournalEntry"}
        Private ReadOnly Records As New List(Of QBElement)
        Private LastID As Integer

        ''' <summary>A new company file holds QuickBooks' default terms and customer message.</summary>
        Public Sub New()
            For Each d In {"StandardTerms:Net 30", "StandardTerms:Due on receipt", "CustomerMsg:Thank you for your business."}
                Dim rq As New QBElement(d.Split(":"c)(0) & "AddRq")
                rq.Kid("Name").Value = d.Split(":"c)(1)
                Handle(rq, New QBElement("Response", True))
            Next
        End Sub

        ''' <summary>"" opens the company QuickBooks has open (the last one named, at first an empty one).</summary>
        Friend Shared Function Open(qbFile As String) As QBCompany
            SyncLock Companies
                If qbFile <> "" Then OpenFile = qbFile
                If Not Companies.ContainsKey(OpenFile) Then Companies(OpenFile) = New QBCompany
                Return Companies(OpenFile)
            End SyncLock
        End Function

        Friend Function DoRequests(request As QBElement) As Object
            Dim result As New QBElement("MsgSetResponse", True)
            result.Kid("Attributes").Kid("MessageSetStatusCode").Value = "0"
            Dim list = result.Kid("ResponseList")
            Dim version = request.Kid("Version").Value
            Dim stopOnError = CInt(request.Kid("Attributes").Kid("OnError").Value) = ENRqOnError.roeStop
            SyncLock Me
                For Each rq In request.Kids.Where(Function(k) k.Name.EndsWith("Rq")).ToList()
                    Dim rs = list.Add("Response")
                    If Not SupportedVersions.Contains(version) Then
                        Answer(rs, rq, 3250, "This feature is not enabled or not available in this version of QuickBooks: qbXML " & version, Nothing)
                    Else
                        Handle(rq, rs)
                    End If
                    If stopOnError AndAlso CInt(rs.Kid("StatusCode").Value) > 1 Then Exit For
                Next
            End SyncLock
            Return result.Proxy
        End Function

        Private Sub Handle(rq As QBElement, rs As QBElement)
            Dim name = rq.Name.Substring(0, rq.Name.Length - 2)
            If name = "HostQuery" Then
                Dim host As New QBElement("HostRet", True)
                host.Kid("ProductName").Value = "QuickBooks stand-in"
                Dim versions = host.Kid("SupportedQBXMLVersionList")
                For Each v In SupportedVersions : versions.Add("").Value = v : Next
                Answer(rs, rq, 0, "Status OK", host)
            ElseIf name = "TxnDel" Then
                Dim id = rq.ValueOf("TxnID"), rec = Records.FirstOrDefault(Function(r) Equals(r.ValueOf("TxnID"), id))
                If rec Is Nothing Then Answer(rs, rq, 3120, "Object """ & id & """ specified in the request cannot be found.", Nothing) : Return
                Records.Remove(rec)
                Dim del As New QBElement("TxnDelRet", True)
                del.Kid("TxnID").Value = id : del.Kid("TxnDelType").Value = rq.ValueOf("TxnDelType")
                Answer(rs, rq, 0, "Status OK", del)
            ElseIf name.EndsWith("Add") Then
                Dim kind = name.Substring(0, name.Length - 3), rec = rq.Copy(kind & "Ret")
                Dim fullName = If(rec.Has("ParentRef"), rec.Kid("ParentRef").ValueOf("FullName") & ":", "") & rec.ValueOf("Name")
                For Each entity In {"Customer", "Vendor"}
                    Dim ref = If(rec.Has(entity & "Ref"), rec.Kid(entity & "Ref"), Nothing)
                    If ref IsNot Nothing AndAlso Not Records.Any(Function(r) r.Name = entity & "Ret" AndAlso (String.Equals(CStr(r.ValueOf("FullName")), CStr(ref.ValueOf("FullName")), StringComparison.OrdinalIgnoreCase) OrElse Equals(r.ValueOf("ListID"), ref.ValueOf("ListID")))) Then
                        Answer(rs, rq, 3140, "There is an invalid reference to QuickBooks " & entity & " """ & CStr(If(ref.ValueOf("FullName"), ref.ValueOf("ListID"))) & """ in the " & kind & ".", Nothing) : Return
                    End If
                Next
                If Not IsTxn(kind) AndAlso Records.Any(Function(r) SameList(r.Name, rec.Name) AndAlso String.Equals(CStr(r.ValueOf("FullName")), fullName, StringComparison.OrdinalIgnoreCase)) Then
                    Answer(rs, rq, 3100, "The name """ & fullName & """ of the list element is already in use.", Nothing) : Return
                End If
                LastID += 1
                If IsTxn(kind) Then
                    rec.Kid("TxnID").Value = LastID & "-" & Date.Now.Ticks \ 10000000 : rec.Kid("TxnNumber").Value = LastID
                    Dim line = 0
                    For Each l In rec.Descendants().Where(Function(d) d.Name.EndsWith("LineRet")).ToList()
                        line += 1 : l.Kid("TxnLineID").Value = LastID & "-" & line
                        If Not l.Has("Amount") AndAlso l.Has("ORRate") Then l.Kid("Amount").Value = Val(l.ValueOf("Quantity")) * Val(l.Kid("ORRate").ValueOf("Rate"))
                    Next
                Else
                    rec.Kid("ListID").Value = LastID & "-" & Date.Now.Ticks \ 10000000 : rec.Kid("FullName").Value = fullName
                End If
                rec.Kid("TimeCreated").Value = Date.Now : rec.Kid("TimeModified").Value = Date.Now : rec.Kid("EditSequence").Value = CStr(Date.Now.Ticks)
                Records.Add(rec)
                Answer(rs, rq, 0, "Status OK", rec)
            ElseIf name.EndsWith("Mod") Then
                ' EditSequence in the request is never compared here, unlike QuickBooks, which
                ' refuses a Mod whose EditSequence is out of date.
                Dim kind = name.Substring(0, name.Length - 3), changes = rq.Copy(kind & "Ret")
                Dim idName = If(IsTxn(kind), "TxnID", "ListID"), id = changes.ValueOf(idName)
                Dim rec = Records.FirstOrDefault(Function(r) r.Name = kind & "Ret" AndAlso Equals(r.ValueOf(idName), id))
                If rec Is Nothing Then Answer(rs, rq, 3120, "Object """ & id & """ specified in the request cannot be found.", Nothing) : Return
                For Each c In changes.Kids
                    rec.Kids.RemoveAll(Function(k) k.Name = c.Name)
                    rec.Kids.Add(c)
                Next
                If Not IsTxn(kind) AndAlso changes.Has("Name") Then rec.Kid("FullName").Value = changes.ValueOf("Name")
                rec.Kid("TimeModified").Value = Date.Now : rec.Kid("EditSequence").Value = CStr(Date.Now.Ticks)
                Answer(rs, rq, 0, "Status OK", rec)
            ElseIf name.EndsWith("Query") Then
                Dim kind = name.Substring(0, name.Length - 5)
                Dim found = Records.Where(Function(r) Matches(r, kind, rq)).ToList()
                Dim max = rq.Descendants().FirstOrDefault(Function(d) d.Name = "MaxReturned" AndAlso d.Value IsNot Nothing)
                If max IsNot Nothing Then found = found.Take(CInt(max.Value)).ToList()
                If found.Count = 0 Then Answer(rs, rq, 1, "A query request did not find a matching object in QuickBooks", Nothing) : Return
                Dim retList As New QBElement(If(kind = "Item" Or kind = "Terms", "OR" & kind, kind) & "RetList", True)
                For Each r In found
                    If kind = "Item" Or kind = "Terms" Then
                        retList.Add("OR" & kind & "Ret").Kids.Add(r)
                    ElseIf kind = "Transaction" Then
                        Dim t = retList.Add("TransactionRet")
                        t.Kid("TxnType").Value = r.Name.Substring(0, r.Name.Length - 3) : t.Kid("TxnID").Value = r.ValueOf("TxnID")
                    Else
                        retList.Kids.Add(r)
                    End If
                Next
                Answer(rs, rq, 0, "Status OK", retList)
            Else
                Answer(rs, rq, 3, "The request " & rq.Name & " is not supported.", Nothing)
            End If
        End Sub

        Private Shared Sub Answer(rs As QBElement, rq As QBElement, code As Integer, message As String, detail As QBElement)
            rs.Kid("StatusCode").Value = code
            rs.Kid("StatusSeverity").Value = If(code <= 1, "Info", "Error")
            rs.Kid("StatusMessage").Value = message
            Dim t As ENResponseType
            rs.Kid("Type").Value = If([Enum].TryParse("rt" & rq.Name.Substring(0, rq.Name.Length - 2) & "Rs", t), CInt(t), -1)
            ' A late-bound caller sees the detail as the QBFC7Lib interface of its kind (IItemServiceRet, ...), as QuickBooks' own objects show it.
            Dim kind = AppDomain.CurrentDomain.GetAssemblies().Select(Function(a) a.GetType("QBFC7Lib.I" & If(detail?.Name, ""))).FirstOrDefault(Function(x) x IsNot Nothing)
            If detail IsNot Nothing Then rs.Kids.Add(detail.Renamed("Detail", kind))
        End Sub

        Private Shared Function IsTxn(kind As String) As Boolean
            Return TxnKinds.Contains(kind)
        End Function

        ''' <summary>Items share one name list; so do customers, vendors and employees; the others have their own.</summary>
        Private Shared Function SameList(a As String, b As String) As Boolean
            Dim group = Function(n As String) If(n.StartsWith("Item"), "Item", If(n = "CustomerRet" Or n = "VendorRet" Or n = "EmployeeRet", "Name", n))
            Return group(a) = group(b)
        End Function

        ''' <summary>The records a query asks for: its kind, then any ID, name or number list and name filter it sets.</summary>
        Private Shared Function Matches(r As QBElement, kind As String, rq As QBElement) As Boolean
            Dim rk = r.Name.Substring(0, r.Name.Length - 3)
            If kind = "Item" Then
                If Not rk.StartsWith("Item") Then Return False
            ElseIf kind = "Terms" Then
                If rk <> "StandardTerms" And rk <> "DateDrivenTerms" Then Return False
            ElseIf kind = "Transaction" Then
                If Not TxnKinds.Contains(rk) Then Return False
            ElseIf rk <> kind Then
                Return False
            End If
            For Each f In rq.Descendants().Where(Function(d) d.Kids.Count > 0)
                Dim values = f.Kids.Select(Function(k) CStr(k.Value)).ToList()
                Select Case f.Name
                    Case "ListIDList", "TxnIDList", "FullNameList", "RefNumberList", "RefNumberCaseSensitiveList"
                        Dim field = f.Name.Replace("CaseSensitive", "").Replace("List", "")
                        If Not values.Contains(CStr(r.ValueOf(field)), StringComparer.OrdinalIgnoreCase) Then Return False
                    Case "NameFilter"
                        Dim n = CStr(r.ValueOf("FullName")).ToLowerInvariant(), v = CStr(f.ValueOf("Name")).ToLowerInvariant()
                        Select Case CInt(f.ValueOf("MatchCriterion"))
                            Case ENMatchCriterion.mcStartsWith : If Not n.StartsWith(v) Then Return False
                            Case Else : If Not n.Contains(v) Then Return False
                        End Select
                    Case "RefNumberFilter"
                        Dim n = CStr(r.ValueOf("RefNumber")), v = CStr(f.ValueOf("RefNumber"))
                        If Not If(CInt(f.ValueOf("MatchCriterion")) = ENMatchCriterion.mcStartsWith, n.StartsWith(v), n.Contains(v)) Then Return False
                End Select
            Next
            Return True
        End Function
    End Class

    ''' <summary>
    ''' One element of a request or response: a value, or child elements (fields, or the items of a list).
    ''' Callers see it through any QBFC7Lib interface: a property reads the child of its name (made on
    ''' first use in a request, Nothing when a response lacks it), SetValue/GetValue keep the value,
    ''' Append/Add/GetAt/Count work the list, Append...Rq adds a request.
    ''' </summary>
    Friend Class QBElement
        Inherits RealProxy
        Implements IRemotingTypeInfo

        Public Name As String
        Public Value As Object
        Public Kids As New List(Of QBElement)
        Private Response As Boolean

        ''' <summary>type: the interface the element is first asked for, which late-bound callers see.</summary>
        Public Sub New(name As String, Optional response As Boolean = False, Optional type As Type = Nothing)
            MyBase.New(If(type, GetType(IQBBase)))
            Me.Name = name : Me.Response = response
        End Sub

        Public ReadOnly Property Proxy As Object
            Get
                Return GetTransparentProxy()
            End Get
        End Property

        Public Shared Function [Of](o As Object) As QBElement
            Return DirectCast(RemotingServices.GetRealProxy(o), QBElement)
        End Function

        Public Function Has(kidName As String) As Boolean
            Return Kids.Any(Function(k) k.Name = kidName)
        End Function

        Public Function ValueOf(kidName As String) As Object
            Return Kids.FirstOrDefault(Function(x) x.Name = kidName)?.Value
        End Function

        ''' <summary>The child of that name, made if missing.</summary>
        Public Function Kid(kidName As String, Optional type As Type = Nothing) As QBElement
            Dim k = Kids.FirstOrDefault(Function(x) x.Name = kidName)
            Return If(k, Add(kidName, type))
        End Function

        Public Function Add(kidName As String, Optional type As Type = Nothing) As QBElement
            Dim k As New QBElement(kidName, Response, type)
            Kids.Add(k)
            Return k
        End Function

        Public Iterator Function Descendants() As IEnumerable(Of QBElement)
            For Each k In Kids
                Yield k
                For Each d In k.Descendants() : Yield d : Next
            Next
        End Function

        ''' <summary>A deep copy under a new name, read-only as a response is; a request's ...Add/...Mod parts become ...Ret parts; fields left empty are left out, as QuickBooks leaves them out.</summary>
        Public Function Copy(newName As String) As QBElement
            Dim c As New QBElement(newName, True) With {.Value = Value}
            For Each k In Kids.Where(Function(x) x.Name <> "IncludeRetElementList" AndAlso (x.Kids.Count > 0 OrElse CStr(x.Value) <> ""))
                Dim n = Regex.Replace(k.Name, "(Add|Mod)(List)?$", "Ret$2")
                c.Kids.Add(k.Copy(If(n = "ORRatePriceLevel", "ORRate", n)))
            Next
            Return c
        End Function

        Public Function Renamed(newName As String, Optional type As Type = Nothing) As QBElement
            Return New QBElement(newName, True, type) With {.Value = Value, .Kids = Kids}
        End Function

        Public Property TypeName As String Implements IRemotingTypeInfo.TypeName

        Public Function CanCastTo(fromType As Type, o As Object) As Boolean Implements IRemotingTypeInfo.CanCastTo
            Return fromType.IsInterface AndAlso fromType.Namespace = "QBFC7Lib"
        End Function

        Public Overrides Function Invoke(msg As IMessage) As IMessage
            Dim c = DirectCast(msg, IMethodCallMessage)
            Dim m = DirectCast(c.MethodBase, MethodInfo)
            Try
                Return New ReturnMessage(Answer(m, c.Args), Nothing, 0, c.LogicalCallContext, c)
            Catch ex As Exception
                Return New ReturnMessage(If(TryCast(ex, TargetInvocationException)?.InnerException, ex), c)
            End Try
        End Function

        Private Function Answer(m As MethodInfo, args As Object()) As Object
            If m.DeclaringType Is GetType(Object) Then Return m.Invoke(Me, args)
            Dim name = m.Name
            Select Case name
                Case "SetValue", "SetAsString" : Value = args(0) : Return Nothing
                Case "GetValue" : Return Convert(Value, m.ReturnType)
                Case "get_Count" : Return Kids.Count
                Case "Add" : Add("").Value = args(0) : Return Nothing
                Case "GetAt" : Return Out(Kids(CInt(args(0))), m.ReturnType)
                Case "Append" : Return Add(m.ReturnType.Name.Substring(1), m.ReturnType).Proxy
                Case "ClearRequests" : Kids.RemoveAll(Function(k) k.Name.EndsWith("Rq")) : Return Nothing
                Case "ToXMLString" : Return "<?xml version=""1.0"" ?><?qbxml version=""" & CStr(Kid("Version").Value) & """?><QBXML><QBXMLMsgsRq>" & Xml() & "</QBXMLMsgsRq></QBXML>"
                Case "get_ortype"
                    Dim k = Kids.FirstOrDefault()
                    Dim v = [Enum].GetNames(m.ReturnType).FirstOrDefault(Function(n) k IsNot Nothing AndAlso n.EndsWith(k.Name))
                    Return If(v Is Nothing, Convert(-1, m.ReturnType), [Enum].Parse(m.ReturnType, v))
            End Select
            If name.StartsWith("Append") AndAlso name.EndsWith("Rq") Then Return Add(name.Substring(6), m.ReturnType).Proxy
            If name.StartsWith("set_") Then Kid(name.Substring(4)).Value = args(0) : Return Nothing
            If name.StartsWith("get_") Then
                name = name.Substring(4)
                If Response AndAlso Not Has(name) Then Return Nothing
                Return Out(Kid(name, If(m.ReturnType.IsInterface, m.ReturnType, Nothing)), m.ReturnType)
            End If
            Throw New NotSupportedException(name)
        End Function

        ''' <summary>A response part is shown as the interface asked for, which late-bound callers then see too.</summary>
        Private Shared Function Out(k As QBElement, t As Type) As Object
            Return If(t.IsInterface, If(k.Response AndAlso t IsNot GetType(IQBBase), k.Renamed(k.Name, t), k).Proxy, Convert(k.Value, t))
        End Function

        Private Shared Function Convert(v As Object, t As Type) As Object
            If t.IsEnum Then Return [Enum].ToObject(t, If(v Is Nothing, 0, System.Convert.ToInt32(v, CultureInfo.InvariantCulture)))
            If v Is Nothing Then Return If(t.IsValueType, Activator.CreateInstance(t), Nothing)
            If t Is GetType(Object) Then Return v
            Return System.Convert.ChangeType(If(TypeOf v Is [Enum], System.Convert.ToInt32(v), v), t, CultureInfo.InvariantCulture)
        End Function

        Private Function Xml() As String
            If Kids.Count = 0 Then Return Security.SecurityElement.Escape(CStr(Value))
            Return String.Concat(Kids.Where(Function(k) k.Name <> "Version" AndAlso k.Name <> "Attributes").Select(Function(k) "<" & If(k.Name = "", "Value", k.Name) & ">" & k.Xml() & "</" & If(k.Name = "", "Value", k.Name) & ">"))
        End Function
    End Class
End Namespace
