' Sends a job case to QuickBooks as an invoice through a QBFC7 session, and looks up QuickBooks
' invoices whose reference number starts with a case ID. JobCaseQB.SendToQB turns on error
' recovery and stops if recovery info is already stored. Otherwise it builds one InvoiceAdd from
' BInfo and the case items, runs it, and appends a readable summary of the returned lines to
' resString. It then marks the case exported in the Cases table and clears recovery.
' JobCaseSearchQBParms.GetQBinvoices opens its own session, clears recovery and calls QBInvExist,
' mapping each returned invoice to an Invoice. Both classes set the same error-recovery ID on the
' session before sending.
Imports System.Data.SqlClient
Imports QBFC7Lib
Namespace Dramelio.Commerce
    ' JobCase Class for Easy Invoice Creation
    <Serializable()> Public Class JobCaseQB
        Inherits Dramelio.Order.JobCase
        ''' <summary>
        ''' Collects the text summary of each successful send. Nothing in this class resets it, so
        ''' repeated sends on one object keep appending. It is marked NonSerialized, so it is left
        ''' out when the case is serialized.
        ''' </summary>
        <NonSerialized()> Private resString As String
        ''' <summary>
        ''' Returns True when the case was already exported or the send succeeded. Returns False
        ''' when any step inside the Try throws; LastError then holds the exception text plus the
        ''' QuickBooks status message if a response arrived. SM must already be an open session,
        ''' because this method neither opens nor closes it.
        ''' </summary>
        Friend Function SendToQB(ByVal SM As QBSessionManager) As Boolean
            ' Skipping exported cases keeps a second call from adding a duplicate invoice for the
            ' same case.
            If Exported Then Return True
            Dim Response As QBFC7Lib.IResponse = Nothing
            Dim requestMsgSet As QBFC7Lib.IMsgSetRequest = Nothing
            Try
                ' Called inside the Try, so any failure here also ends in the Catch, returning
                ' False with LastError set.
                ReadQBInfo()
                requestMsgSet = Dramelio.Common.QbServices.getLatestMsgSetRequest(SM)
                ' This recovery ID must match the one set in GetQBinvoices. Recovery and request
                ' saving are switched on before DoRequests, so the session stores this message set
                ' for the recovery check on the next call.
                Dim ownerID As String = "{E74068B5-0D6D-454d-B0FD-BDDF93CE67C3}"
                SM.ErrorRecoveryID.SetValue(ownerID)
                SM.EnableErrorRecovery = True ' Turn error recovery ON
                SM.SaveAllMsgSetRequestInfo = True ' Save all Request info
                ' When stored recovery info exists, every path below throws, so no new invoice is
                ' added and the case stays unexported until that info is cleared. A successful
                ' send clears it below; GetQBinvoices clears it too.
                If SM.IsErrorRecoveryInfo Then
                    ' The stored status is checked in two stages. First the message-set status
                    ' code, for recovery-level problems, then the first stored response.
                    Dim recoveryStatus As QBFC7Lib.IMsgSetResponse = SM.GetErrorRecoveryStatus
                    If recoveryStatus.Attributes.MessageSetStatusCode.Equals("600") Then
                        ' There's a mismatch between new messageset id and old one
                        ' If user wants the stored responses, use this error code to
                        ' catch it and be sure to call ClearErrorRecovery if we get it
                        Throw New System.Exception("Invalid checksum , The newMessageSetID ")
                    ElseIf recoveryStatus.Attributes.MessageSetStatusCode.EndsWith("9001") Then
                        ' This error is returned when the newMessageSetID matches the last
                        ' stored one, but the request info checksum doesn't match the
                        ' one that is stored.
                        Throw New System.Exception("Invalid checksum. The newMessageSetID specified, matches the currently stored ID, but checksum fails. ")
                    ElseIf recoveryStatus.Attributes.MessageSetStatusCode.Equals("9002") Then
                        ' No stored response was found
                        Throw New System.Exception("No stored response was found.")
                    ElseIf recoveryStatus.Attributes.MessageSetStatusCode.Equals("9004") Then
                        ' The newMessageSetID passed in to enable error recovery is bad
                        ' (Usually this error will only happen if the app generates
                        ' IDS that are greater than 24 characters long).
                        Throw New System.Exception("Invalid MessageSetID, greater than 24 character was given.")
                    ElseIf recoveryStatus.Attributes.MessageSetStatusCode.Equals("9005") Then
                        Throw New System.Exception("Unable to store response.")
                    End If

                    ' Reached only when none of the message-set codes above matched. Every branch
                    ' throws, so the earlier outcome is reported through LastError and nothing is
                    ' resent. For example, a stored StatusCode of 0 lands in Case 0 and produces
                    ' the "added successfully" message.
                    Dim TpResponse As QBFC7Lib.IResponse = recoveryStatus.ResponseList.GetAt(0)
                    Select Case (TpResponse.StatusCode)
                        Case 0 'there is no error       
                            Throw New System.Exception("Last Request was processed and Invoice was added sucecessfully!")
                        Case Is > 0
                            Throw New System.Exception("There was a warning but last request was proceed ")
                        Case Else
                            Throw New System.Exception("It seems that there was an error in processing last request")
                    End Select
                End If

                'Adding the Invoice Request
                Dim InvoiceAddRequest As IInvoiceAdd = requestMsgSet.AppendInvoiceAddRq()

                ' The customer reference is set only for a non-empty ClientName; otherwise the
                ' request goes out with no customer.
                Dim CustomerName As String = Me.ClientName
                If Not CustomerName = "" Then InvoiceAddRequest.CustomerRef.FullName.SetValue(Me.ClientName)

                Dim DateofService As String = Today
                ' The transaction date is the day the send runs, not a date taken from the case.
                InvoiceAddRequest.TxnDate.SetValue(Today)

                ' Provide a Customer Address
                InvoiceAddRequest.RefNumber.SetValue(ID)
                ' The RefNumber set from ID just above is what QBInvExist later matches with its
                ' starts-with filter. All billing, PO, terms, due date and message fields come
                ' from BInfo, and the memo carries PersonName.
                InvoiceAddRequest.BillAddress.Addr1.SetValue(BInfo.Addr1)
                InvoiceAddRequest.BillAddress.Addr2.SetValue(BInfo.Addr2)
                InvoiceAddRequest.BillAddress.Addr3.SetValue(BInfo.Addr3)
                InvoiceAddRequest.BillAddress.Addr4.SetValue(BInfo.Addr4)
                InvoiceAddRequest.BillAddress.City.SetValue(BInfo.City)
                InvoiceAddRequest.BillAddress.State.SetValue(BInfo.State)
                InvoiceAddRequest.BillAddress.PostalCode.SetValue(BInfo.ZipCode)
                InvoiceAddRequest.BillAddress.Country.SetValue(BInfo.Country)
                InvoiceAddRequest.PONumber.SetValue(BInfo.PoNumber)
                InvoiceAddRequest.TermsRef.FullName.SetValue(BInfo.Terms)
                InvoiceAddRequest.DueDate.SetValue(BInfo.DueDate)
                InvoiceAddRequest.Memo.SetValue(Me.PersonName)
                InvoiceAddRequest.CustomerMsgRef.FullName.SetValue(BInfo.CustomerMsg)

                'Adding Line Items
                For Each item As Dramelio.Order.OrderItems.CaseItem In Items
                    ' Each CaseItem becomes one invoice line, in the order of Items. An empty
                    ' Items sends an invoice with no lines.
                    Dim InvoiceLineAdd As IInvoiceLineAdd = InvoiceAddRequest.ORInvoiceLineAddList.Append.InvoiceLineAdd
                    InvoiceLineAdd.ItemRef.FullName.SetValue(item.Name)
                    ' Description and ExtraDesc are joined with a single space, so an empty
                    ' ExtraDesc leaves a trailing space.
                    InvoiceLineAdd.Desc.SetValue(item.Description & " " & item.ExtraDesc)
                    ' The rate is passed as a string built from ExtendedPrice, while Amount is
                    ' sent separately from item.Amount. Both values go into the request.
                    InvoiceLineAdd.ORRatePriceLevel.Rate.SetAsString(item.ExtendedPrice)
                    InvoiceLineAdd.Quantity.SetValue(item.Qty)
                    InvoiceLineAdd.Amount.SetValue(item.Amount)
                Next
                'Finally, perform the request
                Dim responseMsgSet As QBFC7Lib.IMsgSetResponse = SM.DoRequests(requestMsgSet)
                Dim Reqtxt As String = requestMsgSet.ToXMLString
                ' Only the first response in the returned list is examined.
                Response = responseMsgSet.ResponseList.GetAt(0)

                ' Response was assigned just above, before this status check, so the outer Catch
                ' can add its StatusMessage to LastError even when a later step fails.
                Dim statusCode As Integer = Response.StatusCode
                Dim CrRet As IInvoiceRet = Nothing
                ' Status 0 and warnings (codes below 1000, as QBInvExist reads them) fill CrRet:
                ' the invoice was added. An error leaves it Nothing, which makes the line-list
                ' read below fail. The outer Catch then returns False and the case is not marked
                ' exported.
                If statusCode < 1000 Then
                    'Display the response 
                    'set the invoice exported
                    CrRet = Response.Detail
                    ' The parts are joined with no separators, so the fields run together in
                    ' resString.
                    resString += "Following Invoice has been successfully submitted to QuickBooks"
                    If Not CrRet.TimeCreated Is Nothing Then resString += "Time Created = " & CrRet.TimeCreated.GetValue()
                    If Not CrRet.TxnNumber Is Nothing Then resString += "Time Number = " & CrRet.TxnNumber.GetValue()
                    If Not CrRet.TxnDate Is Nothing Then resString += "Tsn Date  = " & CrRet.TxnDate.GetValue()
                    If Not CrRet.RefNumber Is Nothing Then resString += " Reference Number = " & CrRet.RefNumber.GetValue()
                    If Not CrRet.CustomerRef.FullName Is Nothing Then resString += " Customer FUll Name = " & CrRet.CustomerRef.FullName.GetValue()
                    If Not CrRet.BillAddress Is Nothing Then
                        If Not CrRet.BillAddress.Addr1 Is Nothing Then resString += " Addr1=" & CrRet.BillAddress.Addr1.GetValue
                    End If

                End If
                ' The invoice QuickBooks returns is read back line by line, so the summary shows
                ' what was stored rather than what was sent.
                Dim invLineRetList As IORInvoiceLineRetList = CrRet.ORInvoiceLineRetList
                Dim sQBItemName As String = ""
                Dim sfQBDesc As String = ""
                Dim dbQBRate As Decimal
                Dim iQBQty As Integer
                Dim dbQBAmt As Decimal
                For i As Integer = 0 To invLineRetList.Count - 1

                    Try
                        If CrRet.ORInvoiceLineRetList.GetAt(i).ortype = ENORInvoiceLineRet.orilrInvoiceLineRet Then
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.ItemRef.FullName Is Nothing Then
                                sQBItemName = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.ItemRef.FullName.GetValue
                            End If
                            '---
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Desc Is Nothing Then
                                    If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Desc.GetValue Is Nothing Then
                                        sfQBDesc = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Desc.GetValue
                                    End If
                                End If
                            End If
                            '--

                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                ' The rate is taken only when it is non-zero, so a zero rate keeps
                                ' the previous line's value, or 0 on the first line.
                                If CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.ORRate.Rate.GetValue() <> 0 Then
                                    dbQBRate = Val(CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.ORRate.Rate.GetValue())
                                End If

                            End If
                            '--
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Quantity Is Nothing Then
                                    ' The quantity is converted implicitly to Integer, which
                                    ' rounds: 2.5 becomes 2 and 3.5 becomes 4.
                                    iQBQty = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Quantity.GetValue

                                End If
                            End If
                            '-

                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Amount Is Nothing Then
                                    dbQBAmt = CDec(CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Amount.GetValue())

                                End If
                            End If
                            '--
                        Else
                            '-
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                ' Group lines are read through InvoiceLineGroupRet, which has its
                                ' own ItemRef, Desc, ORRate and Quantity.
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.ItemRef.FullName Is Nothing Then
                                    sQBItemName = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.ItemRef.FullName.GetValue
                                End If
                            End If
                            '---
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.Desc Is Nothing Then
                                    If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineRet.Desc.GetValue Is Nothing Then
                                        sfQBDesc = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.Desc.GetValue
                                    End If
                                End If
                            End If
                            '--
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.ORRate.Rate.GetValue <> 0 Then
                                    dbQBRate = Val(CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.ORRate.Rate.GetValue())
                                End If
                            End If

                            '--
                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.Quantity Is Nothing Then
                                    iQBQty = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.Quantity.GetValue

                                End If
                            End If
                            '-

                            If Not CrRet.ORInvoiceLineRetList.GetAt(i) Is Nothing Then
                                If Not CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.TotalAmount Is Nothing Then
                                    ' For a group, the amount comes from TotalAmount rather than
                                    ' Amount.
                                    dbQBAmt = CrRet.ORInvoiceLineRetList.GetAt(i).InvoiceLineGroupRet.TotalAmount.GetValue

                                End If
                            End If

                        End If

                    Catch ex As Exception

                    End Try
                    ' Visual Basic strings do not process escapes, so "\n" is written as a literal
                    ' backslash and n, not a line break.
                    resString += "Fullname: " & sQBItemName & "\n"
                    resString += "Description: " & sfQBDesc & "\n"
                    resString += "Rate: " & dbQBRate & "\n"
                    resString += "Quantity: " & iQBQty & "\n"
                    resString += "Amount: " & dbQBAmt & "\n\n"
                Next
            Catch ex As Exception
                Dim statusMsg As String = ""
                ' Response is still Nothing when the failure happened before DoRequests returned;
                ' statusMsg then stays empty.
                If Response IsNot Nothing Then statusMsg = Response.StatusMessage
                LastError = ex.Message & vbCrLf & statusMsg
                ' The console output contains an HTML break tag between the message and the stack
                ' trace.
                Console.WriteLine(ex.Message & vbCrLf & "<br/>" & vbCrLf & ex.StackTrace & statusMsg)
                Return False
            End Try

            ' Reached only when the whole Try completed. The database row is updated before the
            ' in-memory flag is set, and this update is not caught. If ExecuteQuery throws, the
            ' exception leaves the method with Exported still False and recovery info still
            ' stored.
            LastError = ""
            Common.Services.ExecuteQuery("Update Cases Set Exported=1 Where (ID=" & ID & ")")
            Exported = True
            ' Clearing recovery after success lets the next call skip the stored-recovery branch,
            ' which would otherwise throw.
            SM.ClearErrorRecovery()
            Return True
        End Function
    End Class
    ''' <summary>
    ''' Adds a QuickBooks invoice lookup to the case search parameters.
    ''' </summary>
    Public Class JobCaseSearchQBParms
        Inherits Dramelio.Order.JobCaseSearchParms

        ''' <summary>
        ''' Returns a result whose Invoices holds one entry per matching QuickBooks invoice. When
        ''' nothing matches, it sets ErroMsg and then throws, so callers receive the exception, not
        ''' ret. Errors while opening the session are swallowed. requestMsgSet can then stay
        ''' Nothing, and QBInvExist catches the resulting failure and returns Nothing, which ends in
        ''' the same exception.
        ''' </summary>
        Public Function GetQBinvoices() As Dramelio.Order.JobCaseSearchRet
            Dim ret As New Dramelio.Order.JobCaseSearchRet
            ret.Invoices = New Dramelio.Invoices.InvoiceCollection(Nothing)
            Dim SM As New QBSessionManager
            Dim requestMsgSet As IMsgSetRequest = Nothing
            Try
                Common.QbServices.OpenQBSession(SM)
                Try
                    ' Clears any recovery info left by a failed SendToQB and ignores failures,
                    ' because the session may have nothing stored.
                    SM.ClearErrorRecovery()
                Catch ex As Exception

                End Try

                Try
                    requestMsgSet = Common.QbServices.getLatestMsgSetRequest(SM)
                    ' Empties whatever message set getLatestMsgSetRequest returned before the
                    ' query is added.
                    requestMsgSet.ClearRequests()
                    Dim id As String
                    id = "{E74068B5-0D6D-454d-B0FD-BDDF93CE67C3}"
                    SM.ErrorRecoveryID.SetValue(id)
                    SM.EnableErrorRecovery = True ' Turn error recovery ON
                    SM.SaveAllMsgSetRequestInfo = True ' Save all Request info

                Catch ex As Exception

                End Try

            Catch ex As Exception

            End Try

            ' The case ID is the reference prefix to search for. The dates are passed in, but
            ' QBInvExist builds its date window from Today.
            Dim InvoiceList As IInvoiceRetList = QBInvExist(requestMsgSet, SM, Me.CaseID.Value, CDate(Me.OpenDate.Value), Me.CloseDate.Value)
            If Not InvoiceList Is Nothing Then
                Dim ind As Integer = 0
                ' Each returned invoice becomes an Invoice carrying only CaseID, taken from
                ' RefNumber, and InvDate, taken from TxnDate. MaxReturned caps the list at 5.
                For ind = 0 To InvoiceList.Count - 1
                    Dim inv As IInvoiceRet = InvoiceList.GetAt(ind)
                    Dim edInv As Dramelio.Invoices.Invoice = New Dramelio.Invoices.Invoice
                    edInv.CaseID = inv.RefNumber.GetValue()
                    edInv.InvDate = inv.TxnDate.GetValue()
                    ret.Invoices.Add(edInv)
                Next
                Return ret
            Else
                ' ErroMsg is set on ret, but ret is not returned on this path, because the throw
                ' follows.
                ret.ErroMsg = "No Invoices Matchs"
                Throw New Exception("No Invoices Matchs")
            End If

        End Function

        ''' <summary>
        ''' Builds an InvoiceQuery that includes line items, matches reference numbers starting with
        ''' InvCode, covers the last 50 days up to Today, and returns at most 5 invoices. With
        ''' DoRequest False, it only appends the query and returns Nothing, leaving the caller to
        ''' send the set. With DoRequest True, it returns the invoice list; it returns Nothing for
        ''' status 1, for any status of 1000 or more, or when anything throws.
        ''' </summary>
        Public Function QBInvExist(ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal InvCode As String, ByVal FromDate As Date, ByVal TODate As Date, Optional ByVal DoRequest As Boolean = True) As IInvoiceRetList

            Try
                If DoRequest Then
                    Try
                        ' Clearing first leaves this query as the only request in the set, so
                        ' ResponseList.GetAt(0) below is its response.
                        requestMsgSet.ClearRequests()
                        Sm.ClearErrorRecovery()
                    Catch ex As Exception

                    End Try
                End If

                Dim InvoiceQueryRq As IInvoiceQuery = requestMsgSet.AppendInvoiceQueryRq()
                'Set attributes
                InvoiceQueryRq.IncludeLineItems.SetValue(True)
                'Set field value for ORInvoiceQuery
                Dim InvoiceFilter As IInvoiceFilter = InvoiceQueryRq.ORInvoiceQuery.InvoiceFilter
                InvoiceFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
                InvoiceFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(InvCode)

                ' The window runs from 50 days before today through today. An invoice for this
                ' case dated 51 days ago is not found.
                InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(CDate(Today).AddDays(-50))
                InvoiceFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(Today())

                InvoiceFilter.MaxReturned.SetValue(5)
                ' roeContinue asks QuickBooks to keep processing the remaining requests in the set
                ' after an error.
                requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
                If DoRequest Then
                    Dim responseMsgSet As IMsgSetResponse = Sm.DoRequests(requestMsgSet)

                    Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                    Dim invRet As IInvoiceRet = Nothing

                    ' Status 1 is treated the same as an error, so that result also yields
                    ' Nothing.
                    If response.StatusCode >= 1000 Or response.StatusCode = 1 Then
                        Return Nothing
                    Else
                        ' Detail is returned as the function's IInvoiceRetList through an implicit
                        ' conversion.
                        Return response.Detail

                    End If
                End If
            Catch ex As Exception

            End Try
            Return Nothing

        End Function


    End Class
End Namespace
