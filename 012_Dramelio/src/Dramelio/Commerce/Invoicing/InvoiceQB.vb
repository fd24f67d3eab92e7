' Sends invoices to QuickBooks through the QBFC session manager. A sync entry point looks for an
' existing invoice with the same reference number in a date window around the case open date. It
' then either modifies that invoice's memo and lines or adds a new invoice with billing, item and
' expense lines, and finally syncs the case's applied payments. Shared methods take the invoice as
' a parameter and log to it, while instance methods do the same work on Me. The helpers reuse one
' caller-supplied message set request and clear it before appending their own request, so they
' must run one after another on it.
Imports QBFC7Lib
Imports Dramelio.Sync
Imports Dramelio.Common
Imports Dramelio.Order.OrderItems

Namespace Dramelio.Commerce.Invoicing
''' <summary>
''' Adds the QuickBooks export steps to the base invoice. Success is recorded by setting Exported
''' and saving, and an exported invoice is skipped by both sync entry points.
''' </summary>
Public Class InvoiceQB
    Inherits Invoices.Invoice

    ''' <summary>
    ''' Re-sends this invoice's items to the matching QuickBooks invoice. It queries by reference
    ''' number within 30 days either side of InvDate, takes the first exact match, then sends one
    ''' InvoiceMod with every item as a new line. It returns False with a log entry when nothing
    ''' matches or a request fails; exceptions are logged and rethrown. Unlike QBUpdateInv, it sets
    ''' no memo and sends Quantity for every item, discounts included.
    ''' </summary>
    Private Function Reexp(ByVal sm As QBSessionManager, ByVal Request As IMsgSetRequest, ByVal response As IMsgSetResponse) As Boolean
        Try
            ' Clearing recovery data and queued requests first means only this query is sent in
            ' the next DoRequests call.
            sm.ClearErrorRecovery()
            Request.ClearRequests()
            Dim inv As IInvoiceQuery = Request.AppendInvoiceQueryRq
            ' Line items come back with the query, though only the TxnID and EditSequence of the
            ' match are used below.
            inv.IncludeLineItems.SetValue(True)

            ' Add InvoiceFilter
            Dim InvFilter As IInvoiceFilter = inv.ORInvoiceQuery.InvoiceFilter
            ' StartsWith can return several invoices, e.g. code A12 also matches A120, so the loop
            ' below keeps only an exact match.
            InvFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
            InvFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(Me.Code)
            ' The window runs from InvDate minus 30 days to InvDate plus 30 days; a matching
            ' invoice dated outside it is not found and the method returns False.
            InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(Me.InvDate.AddDays(-30))
            InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(Me.InvDate.AddDays(30))

            ' With roeContinue, QuickBooks goes on with later requests when one fails, so each
            ' response's status has to be read.
            Request.Attributes.OnError = ENRqOnError.roeContinue
            Dim lresponse As IMsgSetResponse
            lresponse = sm.DoRequests(Request)
            ' Only one request was queued, so its response is at index 0.
            Dim invResponse As IResponse = lresponse.ResponseList.GetAt(0)
            Dim retInv As IInvoiceRet = Nothing
            ' Status 1 is treated as no match and logged with its message; 1000 or above is logged
            ' with code, message and severity. Any other code, 0 included, goes on to read the
            ' result list.
            If invResponse.StatusCode >= 1000 Or invResponse.StatusCode = 1 Then
                If invResponse.StatusCode = 1 Then
                    Me.Log = " No invoice is found" + invResponse.StatusMessage
                    Return False
                End If
                Dim errorMsg As String = "Error occured.  Status Code = " & invResponse.StatusCode & _
                ", Status Message = " & invResponse.StatusMessage & _
            ", Status Severity = " & invResponse.StatusSeverity

                Me.Log = errorMsg
                Return False
            End If
            Dim InvList As IInvoiceRetList = invResponse.Detail

            Dim InList As New ArrayList
            ' Stops at the first result whose RefNumber equals Code exactly and copies its TxnID
            ' onto this invoice before the modify request is built.
            For i = 0 To InvList.Count - 1
                If InvList.GetAt(i).RefNumber.GetValue = Me.Code Then
                    retInv = InvList.GetAt(i)
                    InList.Add(retInv)
                    Me.TxnID = retInv.TxnID.GetValue
                    Exit For
                End If
            Next
            ' No exact match among the StartsWith results also ends with False and a log line.
            If retInv Is Nothing Then
                Me.Log = " No invoice is found"
                Return False
            End If
            ' The query must be cleared out of the request before the modify is appended, or it
            ' would be sent again with it.
            sm.ClearErrorRecovery()
            Request.ClearRequests()

            Request.Attributes.OnError = ENRqOnError.roeContinue

            Dim invMod As IInvoiceMod = Request.AppendInvoiceModRq
            invMod.TxnID.SetValue(retInv.TxnID.GetValue)
            ' The EditSequence read by the query must go with the TxnID; QuickBooks refuses the
            ' modify if the invoice changed after that value was read.
            invMod.EditSequence.SetValue(retInv.EditSequence.GetValue)


            For Each anItem As CaseItem In Items
                Dim invLine1 As IInvoiceLineMod = invMod.ORInvoiceLineModList.Append.InvoiceLineMod
                ' TxnLineID -1 marks each line as a new line to add, not an edit of an existing
                ' line.
                invLine1.TxnLineID.SetValue(-1)
                ' Rate is passed as the string form of ExtendedPrice, while Amount and Quantity go
                ' through CDbl; a value CDbl cannot convert throws and ends in the Catch below.
                invLine1.ORRatePriceLevel.Rate.SetAsString(anItem.ExtendedPrice)
                ' The item full name is Name alone when SubItemID is 0, otherwise
                ' Name:SubItemName; e.g. Name Widget with SubItemName Blue gives Widget:Blue.
                invLine1.ItemRef.FullName.SetValue(anItem.Name & IIf(anItem.SubItemID <> 0, ":" & anItem.SubItemName, ""))
                invLine1.Desc.SetValue(anItem.Description & " " & anItem.ExtraDesc)
                invLine1.OverrideItemAccountRef.FullName.SetValue(anItem.Account)
                invLine1.Amount.SetValue(CDbl(anItem.Amount))
                invLine1.Quantity.SetValue(CDbl(anItem.Qty))
            Next

            response = sm.DoRequests(Request)

            Dim modResponse As IResponse = response.ResponseList.GetAt(0)
            ' Any non-zero status, warnings included, returns False with the QuickBooks message in
            ' the log.
            If Not modResponse.StatusCode = 0 Then
                Me.Log = modResponse.StatusMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Exception message, stack trace and source go into LastError and the log before the
            ' exception is passed on to the caller.
            Me.LastError = ex.Message + vbCrLf + ex.StackTrace + vbCrLf + ex.Source

            Me.Log = Me.LastError + vbCrLf & "Invoice has not been reexported to the quick books , check the log "
            Throw
        End Try

    End Function


    ''' <summary>
    ''' Returns the line at the zero-based position idex from the invoice's line list, reading it
    ''' through InvoiceLineRet.
    ''' </summary>
    Private Function GetInvLine(Inv As IInvoiceRet, idex As Integer) As IInvoiceLineRet
        Dim llist As IORInvoiceLineRetList = Inv.ORInvoiceLineRetList
        Return Inv.ORInvoiceLineRetList.GetAt(idex).InvoiceLineRet
    End Function

    ''' <summary>
    ''' Friend sync entry point for a given invoice. It returns True at once if already exported,
    ''' otherwise finds and updates or creates the QuickBooks invoice, syncs applied payments and
    ''' marks the invoice exported. Unlike sSyncQB, a False from the update or create step returns
    ''' False without a failed-sync action entry. Exceptions are logged to the invoice, the event
    ''' log and the action log, and reported as False.
    ''' </summary>
    Friend Shared Function shrdSyncQB(sInv As Dramelio.Invoices.Invoice, SM As QBSessionManager, Optional DupFromDateStr As String = "1/1/1000", Optional DupToDateStr As String = "1/1/1000") As Boolean

        ' Exported invoices count as success with no request sent, so a resend needs Exported
        ' cleared first.
        If sInv.Exported Then Return True
        Try
            sInv.Log = "------------------Starting With inv. " & sInv.Code & " ----------"

            Dim retExist As IInvoiceRet

            sInv.ReadQBInfo()

            ' One message set request from the session is shared by the existence check, any
            ' deletes, and the update or create step, each clearing it in turn.
            Dim latestreq As IMsgSetRequest = QbServices.getLatestMsgSetRequest(SM)
            latestreq.ClearRequests()

            Dim RecoveryStr As String = "{E74068B5-0D6D-454d-B0FD-BDDF93CE67C3}"
            ' Error recovery is switched on with a fixed ID and full request saving, so
            ' sQBCreateNewInvoice can later ask the session about an interrupted message set and
            ' resend it.
            SM.ErrorRecoveryID.SetValue(RecoveryStr)
            SM.EnableErrorRecovery = True
            SM.SaveAllMsgSetRequestInfo = True

            sInv.Log = " -------- > Check Exisintince "
            'Check Invoice Exist
            Dim FromDate As DateTime = sInv.ParentCase.OpenDate
            Dim ToDate As DateTime = sInv.ParentCase.OpenDate

            ' The value 1/1/1000 means no range was passed, and both strings must differ from it
            ' to be used. Parse errors are swallowed: if the from string parses and the to string
            ' does not, FromDate changes while ToDate stays the open date.
            If DupFromDateStr <> "1/1/1000" AndAlso DupToDateStr <> "1/1/1000" Then
                Try
                    FromDate = DateTime.Parse(DupFromDateStr)
                    ToDate = DateTime.Parse(DupToDateStr)
                Catch ex As Exception
                End Try

            End If

            ' Dates widen by 2 days here and by 3 more inside sQBInvExist, so with no range an
            ' open date of day 10 searches day 5 through day 15. DoRequest True makes the check
            ' send its query and delete other exact matches it finds.
            retExist = sQBInvExist(sInv, latestreq, SM, sInv.Code, FromDate.AddDays(-2), ToDate.AddDays(2), True)

            If (Not retExist Is Nothing) Then

                sInv.Log = " -------- > Existed Updating.. "
                ' A found invoice gets a modify; Nothing, whether from no match or a logged query
                ' error, leads to a new invoice.
                If Not sQBUpdateInv(sInv, latestreq, SM, retExist) Then Return False
            Else
                sInv.Log = " -------- > New Invoice Updating.. "
                If Not sQBCreateNewInvoice(latestreq, SM, sInv) Then
                    Return False
                End If
            End If
            ' Payments are synced only after the invoice step succeeded, since every failure path
            ' above has already returned.
            Dramelio.PaymentsModal.PaymentCollectionSync.SyncQB(sInv.ParentCase.AppliedPayments, SM)

        Catch ex As Exception
            sInv.LastError = "Error Happened in Invoice.SendToQB" + vbCrLf
            sInv.LastError = ex.Message + vbCrLf & "<br/>" & ex.StackTrace
            sInv.Log = sInv.LastError + vbCrLf & "Invoice has not been added to the quick books , check the log "
            Common.Services.WriteToEventLog(sInv.LastError, EventLogEntryType.Error, "System")
            Dramelio.Common.Services.WrLogAction("Invoice " & sInv.Code & "  Failed To Sync at " & Now(), sInv.ParentCase.CreatorID, ActionType.Export, sInv.ID, GADocumentType.Invoice, sInv.CaseID, Nothing)


            Return False
        End Try
        ' Success state: LastError cleared, Exported set, ReExported reset, then Save stores it
        ' and an action entry with the invoice code and time is written.
        sInv.LastError = ""
        sInv.Exported = True
        sInv.ReExported = False
        sInv.Log = "------------------Ending---------------------" + vbCrLf
        sInv.Save(Nothing)
        Dramelio.Common.Services.WrLogAction("Invoice " & sInv.Code & " Synced at " & Now(), sInv.ParentCase.CreatorID, ActionType.Export, sInv.ID, GADocumentType.Invoice, sInv.CaseID, Nothing)

        Return True

    End Function

    ''' <summary>
    ''' Public sync entry point with the same steps as shrdSyncQB. The difference is that a refused
    ''' update or create also writes a failed-sync action entry before returning False. Exceptions
    ''' from any step, including those rethrown by sQBUpdateInv, are caught here, logged and
    ''' reported as False rather than passed on.
    ''' </summary>
    Public Shared Function sSyncQB(sInv As Dramelio.Invoices.Invoice, SM As QBSessionManager, Optional DupFromDateStr As String = "1/1/1000", Optional DupToDateStr As String = "1/1/1000") As Boolean

        If sInv.Exported Then Return True
        Try
            sInv.Log = "------------------Starting With inv. " & sInv.Code & " ----------"

            Dim retExist As IInvoiceRet

            ' Runs before any request is built or recovery settings are changed.
            sInv.ReadQBInfo()

            Dim latestreq As IMsgSetRequest = QbServices.getLatestMsgSetRequest(SM)
            latestreq.ClearRequests()

            Dim RecoveryStr As String = "{E74068B5-0D6D-454d-B0FD-BDDF93CE67C3}"
            SM.ErrorRecoveryID.SetValue(RecoveryStr)
            SM.EnableErrorRecovery = True
            SM.SaveAllMsgSetRequestInfo = True

            sInv.Log = " -------- > Check Exisintince "
            'Check Invoice Exist
            Dim FromDate As DateTime = sInv.ParentCase.OpenDate
            Dim ToDate As DateTime = sInv.ParentCase.OpenDate

            If DupFromDateStr <> "1/1/1000" AndAlso DupToDateStr <> "1/1/1000" Then
                Try
                    FromDate = DateTime.Parse(DupFromDateStr)
                    ToDate = DateTime.Parse(DupToDateStr)
                Catch ex As Exception
                End Try

            End If

            ' With no range argument, the window passed on is the open date minus 2 to plus 2
            ' days, which sQBInvExist widens to minus 5 to plus 5.
            retExist = sQBInvExist(sInv, latestreq, SM, sInv.Code, FromDate.AddDays(-2), ToDate.AddDays(2), True)

            ' sent holds the outcome of whichever branch ran, so one failure path below serves
            ' both update and create.
            Dim sent As Boolean
            If (Not retExist Is Nothing) Then

                sInv.Log = " -------- > Existed Updating.. "
                sent = sQBUpdateInv(sInv, latestreq, SM, retExist)
            Else
                sInv.Log = " -------- > New Invoice Updating.. "
                sent = sQBCreateNewInvoice(latestreq, SM, sInv)
            End If
            ' An invoice QuickBooks refuses is logged as a failed one.
            If Not sent Then
                Dramelio.Common.Services.WrLogAction("Invoice " & sInv.Code & "  Failed To Sync at " & Now(), sInv.ParentCase.CreatorID, ActionType.Export, sInv.ID, GADocumentType.Invoice, sInv.CaseID, Nothing)
                Return False
            End If
            ' Applied payments of the parent case follow only once the invoice step reported
            ' success.
            Dramelio.PaymentsModal.PaymentCollectionSync.SyncQB(sInv.ParentCase.AppliedPayments, SM)

        Catch ex As Exception
            sInv.LastError = "Error Happened in Invoice.SendToQB" + vbCrLf
            sInv.LastError = ex.Message + vbCrLf & "<br/>" & ex.StackTrace
            sInv.Log = sInv.LastError + vbCrLf & "Invoice has not been added to the quick books , check the log "
            Common.Services.WriteToEventLog(sInv.LastError, EventLogEntryType.Error, "System")
            Dramelio.Common.Services.WrLogAction("Invoice " & sInv.Code & "  Failed To Sync at " & Now(), sInv.ParentCase.CreatorID, ActionType.Export, sInv.ID, GADocumentType.Invoice, sInv.CaseID, Nothing)


            Return False
        End Try
        ' Reached only with no exception and sent True; the saved Exported flag makes any later
        ' call return True at the first check.
        sInv.LastError = ""
        sInv.Exported = True
        sInv.ReExported = False
        sInv.Log = "------------------Ending---------------------" + vbCrLf
        sInv.Save(Nothing)
        Dramelio.Common.Services.WrLogAction("Invoice " & sInv.Code & " Synced at " & Now(), sInv.ParentCase.CreatorID, ActionType.Export, sInv.ID, GADocumentType.Invoice, sInv.CaseID, Nothing)

        Return True

    End Function

    ''' <summary>
    ''' Replaces the memo of the QuickBooks invoice InvRet and appends every item of sInv to it as a
    ''' new line, using InvRet's TxnID and EditSequence. Returns False with the QuickBooks message
    ''' on any non-zero status. Exceptions are logged to sInv and rethrown, where the sync entry
    ''' points catch them.
    ''' </summary>
    Private Shared Function sQBUpdateInv(ByVal sInv As Dramelio.Invoices.Invoice, ByVal requestMsgSet As IMsgSetRequest, ByVal SM As QBSessionManager, ByVal InvRet As IInvoiceRet) As Boolean

        Try
            ' Clearing drops whatever the existence check left in requestMsgSet, so only the
            ' modify is sent.
            SM.ClearErrorRecovery()
            requestMsgSet.ClearRequests()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            Dim invMod As IInvoiceMod = requestMsgSet.AppendInvoiceModRq
            invMod.TxnID.SetValue(InvRet.TxnID.GetValue)
            invMod.EditSequence.SetValue(InvRet.EditSequence.GetValue)

            ' Each invoice attribute, then each case attribute, adds " , Title : Value"; person
            ' name and then person reference go in front, so the reference ends up first. E.g. one
            ' attribute Color=Red, name PN and reference R7 give "R7 PN  , Color : Red".
            Dim Memo As String = ""
            For i = 0 To sInv.Attributes.Count - 1
                Memo += " , " & sInv.Attributes(i).Title + " : " + sInv.Attributes.Item(i).Value
            Next
            For i = 0 To sInv.ParentCase.Attributes.Count - 1
                Memo += " , " & sInv.ParentCase.Attributes.Item(i).Title + " : " + sInv.ParentCase.Attributes.Item(i).Value
            Next

            ' Empty name or reference adds nothing, leaving the memo starting with " , " when
            ' attributes exist.
            If sInv.ParentCase.PersonName <> "" Then Memo = sInv.ParentCase.PersonName + " " + Memo
            If sInv.ParentCase.PersonReference <> "" Then Memo = sInv.ParentCase.PersonReference + " " + Memo

            invMod.Memo.SetValue(Memo)

            For Each anItem As CaseItem In sInv.Items
                Dim invLine1 As IInvoiceLineMod = invMod.ORInvoiceLineModList.Append.InvoiceLineMod
                ' -1 adds each item as a new line; no existing line of InvRet is named by its ID
                ' in this request.
                invLine1.TxnLineID.SetValue(-1)
                invLine1.ORRatePriceLevel.Rate.SetAsString(anItem.ExtendedPrice)
                ' Same full-name rule as elsewhere: Name, plus ":" and SubItemName only when
                ' SubItemID is not 0.
                invLine1.ItemRef.FullName.SetValue(anItem.Name & IIf(anItem.SubItemID <> 0, ":" & anItem.SubItemName, ""))
                invLine1.Desc.SetValue(anItem.Description & " " & anItem.ExtraDesc)
                invLine1.OverrideItemAccountRef.FullName.SetValue(anItem.Account)
                invLine1.Amount.SetValue(CDbl(anItem.Amount))
                ' Discount lines are sent without a Quantity. All others send Qty.
                If anItem.Type <> Dramelio.Catalog.LineItemType.Discount Then
                    invLine1.Quantity.SetValue(CDbl(anItem.Qty))
                End If
            Next
            Dim Lresponse As IMsgSetResponse
            ' A QuickBooks rejection of the modify comes back as a non-zero status in the response
            ' read below.
            Lresponse = SM.DoRequests(requestMsgSet)

            Dim modResponse As IResponse = Lresponse.ResponseList.GetAt(0)

            If Not modResponse.StatusCode = 0 Then
                sInv.Log = modResponse.StatusMessage
                Return False
            End If

        Catch ex As Exception
            sInv.LastError = ex.Message + vbCrLf + ex.StackTrace + vbCrLf + ex.Source
            sInv.Log = sInv.LastError + vbCrLf & "Invoice has not been reexported to the quick books , check the log "
            Throw
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Instance form of sQBUpdateInv. It builds the same memo from this invoice and its case, sends
    ''' Items as new lines with Quantity left off discount lines, and logs to Me. Returns False on a
    ''' non-zero status; exceptions are logged and rethrown.
    ''' </summary>
    Private Function QBUpdateInv(ByVal requestMsgSet As IMsgSetRequest, ByVal SM As QBSessionManager, ByVal InvRet As IInvoiceRet) As Boolean

        Try
            SM.ClearErrorRecovery()
            requestMsgSet.ClearRequests()
            requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue

            Dim invMod As IInvoiceMod = requestMsgSet.AppendInvoiceModRq
            invMod.TxnID.SetValue(InvRet.TxnID.GetValue)
            invMod.EditSequence.SetValue(InvRet.EditSequence.GetValue)


            ' Memo layout matches sQBUpdateInv: this invoice's attributes first, then the case's,
            ' with name and then reference put in front.
            Dim Memo As String = ""
            For i = 0 To Attributes.Count - 1
                Memo += " , " & Attributes(i).Title + " : " + Attributes(i).Value
            Next
            For i = 0 To ParentCase.Attributes.Count - 1
                Memo += " , " & ParentCase.Attributes(i).Title + " : " + ParentCase.Attributes(i).Value
            Next

            If ParentCase.PersonName <> "" Then Memo = ParentCase.PersonName + " " + Memo
            If ParentCase.PersonReference <> "" Then Memo = ParentCase.PersonReference + " " + Memo

            invMod.Memo.SetValue(Memo)
            For Each anItem As CaseItem In Items
                Dim invLine1 As IInvoiceLineMod = invMod.ORInvoiceLineModList.Append.InvoiceLineMod
                ' Each item is added as a new line, as in the shared form.
                invLine1.TxnLineID.SetValue(-1)
                invLine1.ORRatePriceLevel.Rate.SetAsString(anItem.ExtendedPrice)
                invLine1.ItemRef.FullName.SetValue(anItem.Name & IIf(anItem.SubItemID <> 0, ":" & anItem.SubItemName, ""))
                invLine1.Desc.SetValue(anItem.Description & " " & anItem.ExtraDesc)
                invLine1.OverrideItemAccountRef.FullName.SetValue(anItem.Account)
                invLine1.Amount.SetValue(CDbl(anItem.Amount))
                ' Discount lines are sent without a Quantity.
                If anItem.Type <> Dramelio.Catalog.LineItemType.Discount Then
                    invLine1.Quantity.SetValue(CDbl(anItem.Qty))
                End If
            Next
            Dim Lresponse As IMsgSetResponse
            Lresponse = SM.DoRequests(requestMsgSet)

            Dim modResponse As IResponse = Lresponse.ResponseList.GetAt(0)

            ' Warnings count as failure here too, since only status 0 returns True.
            If Not modResponse.StatusCode = 0 Then
                Me.Log = modResponse.StatusMessage
                Return False
            End If
            Return True
        Catch ex As Exception
            Me.LastError = ex.Message + vbCrLf + ex.StackTrace + vbCrLf + ex.Source
            Me.Log = Me.LastError + vbCrLf & "Invoice has not been reexported to the quick books , check the log "
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Finds the invoice whose RefNumber equals InvCode with TxnDate from FromDate-3 days to
    ''' TODate+3 days, at most 10 results. It deletes other results with that RefNumber. When DoRequest is
    ''' False, it only appends the query to requestMsgSet without clearing it and returns Nothing,
    ''' leaving the caller to send it.
    ''' </summary>
    Public Shared Function sQBInvExist(ByVal sInv As Dramelio.Invoices.Invoice, ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal InvCode As String, ByVal FromDate As DateTime, ByVal TODate As DateTime, Optional ByVal DoRequest As Boolean = True) As IInvoiceRet
        ' Only a query that will be sent clears the request first; errors from clearing are
        ' ignored and the query is still built.
        If DoRequest = True Then
            Try
                requestMsgSet.ClearRequests()
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try

        End If
        Dim inv As IInvoiceQuery = requestMsgSet.AppendInvoiceQueryRq
        inv.IncludeLineItems.SetValue(True)

        ' Add InvoiceFilter
        Dim InvFilter As IInvoiceFilter = inv.ORInvoiceQuery.InvoiceFilter
        InvFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
        InvFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(InvCode)
        InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(FromDate.AddDays(-3))
        InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(TODate.AddDays(3))
        ' With the cap of 10, exact matches past the tenth result are neither returned nor deleted
        ' in this call.
        InvFilter.MaxReturned.SetValue(10)

        ' The error mode is set even when the query is only queued, so it also applies when the
        ' caller sends the set.
        requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        If DoRequest = True Then
            Dim response As IMsgSetResponse
            response = Sm.DoRequests(requestMsgSet)

            Dim invResponse As IResponse = response.ResponseList.GetAt(0)

            Dim retInv As IInvoiceRet = Nothing
            ' Status 1 returns Nothing without logging; 1000 or above logs code, message and
            ' severity to sInv and also returns Nothing, which sends the sync into the create
            ' branch.
            If invResponse.StatusCode >= 1000 Or invResponse.StatusCode = 1 Then
                If invResponse.StatusCode = 1 Then
                Else

                    Dim errorMsg As String = "Error occured.  Status Code = " & invResponse.StatusCode & _
                    ", Status Message = " & invResponse.StatusMessage & _
                    ", Status Severity = " & invResponse.StatusSeverity

                    sInv.Log = errorMsg
                End If
                Return Nothing
            End If
            ' Codes other than 1 or 1000 and above, such as 0, reach this point and read the
            ' result list.
            Dim InvList As IInvoiceRetList = invResponse.Detail
            Dim InList As New ArrayList
            For i = 0 To InvList.Count - 1
                ' The first result whose RefNumber equals InvCode exactly counts. If none does,
                ' the result is Nothing and the caller creates a new invoice.
                If InvList.GetAt(i).RefNumber.GetValue = InvCode Then
                    retInv = InvList.GetAt(i)
                    InList.Add(retInv)
                    Exit For
                End If
            Next
            ' Every other returned invoice whose RefNumber equals InvCode exactly is deleted in
            ' QuickBooks. Invoices whose reference only starts with InvCode are left alone. Each
            ' delete clears requestMsgSet, so it no longer holds the query after this loop.
            If InvList.Count > 1 Then
                For i = 0 To InvList.Count - 1
                    If InvList.GetAt(i).RefNumber.GetValue = InvCode AndAlso InvList.GetAt(i).TxnID.GetValue <> retInv.TxnID.GetValue Then
                        ' Each delete runs as its own request, and its True or False result is not
                        ' checked here.
                        sQBDeleteInvoice(sInv, requestMsgSet, Sm, InvList.GetAt(i).TxnID.GetValue)
                    End If
                Next
            End If
            ' When no exact match was found, the method falls through to return Nothing.
            If Not retInv Is Nothing Then Return retInv
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Instance form of sQBInvExist, logging to this invoice. It has the same exact-match rule
    ''' and deletes the other results with that RefNumber.
    ''' </summary>
    Public Function QBInvExist(ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal InvCode As String, ByVal FromDate As DateTime, ByVal TODate As DateTime, Optional ByVal DoRequest As Boolean = True) As IInvoiceRet
        ' The query is appended to requestMsgSet either way; only with DoRequest True is the
        ' request cleared first and then sent.
        If DoRequest = True Then
            Try
                requestMsgSet.ClearRequests()
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try

        End If
        Dim inv As IInvoiceQuery = requestMsgSet.AppendInvoiceQueryRq
        inv.IncludeLineItems.SetValue(True)

        ' Add InvoiceFilter
        Dim InvFilter As IInvoiceFilter = inv.ORInvoiceQuery.InvoiceFilter
        InvFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
        InvFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(InvCode)
        InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(FromDate.AddDays(-3))
        InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(TODate.AddDays(3))
        ' Results are capped at 10 and the dates widened by 3 days each side, as in the shared
        ' form.
        InvFilter.MaxReturned.SetValue(10)

        requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue
        If DoRequest = True Then
            Dim response As IMsgSetResponse
            response = Sm.DoRequests(requestMsgSet)

            Dim invResponse As IResponse = response.ResponseList.GetAt(0)

            Dim retInv As IInvoiceRet = Nothing
            ' Same status rule as sQBInvExist, but the error text goes to this invoice's log.
            If invResponse.StatusCode >= 1000 Or invResponse.StatusCode = 1 Then
                If invResponse.StatusCode = 1 Then
                Else

                    Dim errorMsg As String = "Error occured.  Status Code = " & invResponse.StatusCode & _
                    ", Status Message = " & invResponse.StatusMessage & _
                    ", Status Severity = " & invResponse.StatusSeverity

                    Me.Log = errorMsg
                End If
                Return Nothing
            End If
            Dim InvList As IInvoiceRetList = invResponse.Detail
            Dim InList As New ArrayList
            ' The first exact RefNumber match is the one kept; StartsWith results with longer
            ' references are passed over.
            For i = 0 To InvList.Count - 1
                If InvList.GetAt(i).RefNumber.GetValue = InvCode Then
                    retInv = InvList.GetAt(i)
                    InList.Add(retInv)
                    Exit For
                End If
            Next
            If InvList.Count > 1 Then
                For i = 0 To InvList.Count - 1
                    If InvList.GetAt(i).RefNumber.GetValue = InvCode AndAlso InvList.GetAt(i).TxnID.GetValue <> retInv.TxnID.GetValue Then
                        ' Deletes go through QBDeleteInvoice, which clears requestMsgSet each
                        ' time, so the query is gone after this loop.
                        QBDeleteInvoice(requestMsgSet, Sm, InvList.GetAt(i).TxnID.GetValue)
                    End If
                Next
            End If
            If Not retInv Is Nothing Then Return retInv
        End If
        Return Nothing
    End Function

    Private Function UnusedQBInvExist(ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal InvCode As String, ByVal FromDate As DateTime, ByVal TODate As DateTime, ByVal getList As Boolean) As IInvoiceRetList
        Sm.ClearErrorRecovery()
        requestMsgSet.ClearRequests()
        Dim inv As IInvoiceQuery = requestMsgSet.AppendInvoiceQueryRq
        inv.IncludeLineItems.SetValue(True)

        ' Add InvoiceFilter
        Dim InvFilter As IInvoiceFilter = inv.ORInvoiceQuery.InvoiceFilter
        InvFilter.ORRefNumberFilter.RefNumberFilter.MatchCriterion.SetValue(ENMatchCriterion.mcStartsWith)
        InvFilter.ORRefNumberFilter.RefNumberFilter.RefNumber.SetValue(InvCode)

        InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.FromTxnDate.SetValue(FromDate.AddDays(-30))
        InvFilter.ORDateRangeFilter.TxnDateRangeFilter.ORTxnDateRangeFilter.TxnDateFilter.ToTxnDate.SetValue(TODate.AddDays(30))


        requestMsgSet.Attributes.OnError = ENRqOnError.roeContinue


        Dim response As IMsgSetResponse
        response = Sm.DoRequests(requestMsgSet)


        Dim invResponse As IResponse = response.ResponseList.GetAt(0)

        Dim retInv As IInvoiceRet = Nothing
        If invResponse.StatusCode >= 1000 Or invResponse.StatusCode = 1 Then
            If invResponse.StatusCode = 1 Then
            Else
                Dim errorMsg As String = "Error occured.  Status Code = " & invResponse.StatusCode &
                ", Status Message = " & invResponse.StatusMessage &
                ", Status Severity = " & invResponse.StatusSeverity

                Me.Log = errorMsg
            End If
            Return Nothing
        End If
        Dim InvList As IInvoiceRetList = invResponse.Detail

        Return InvList

    End Function

    ''' <summary>
    ''' Deletes one invoice transaction by TxnID with its own TxnDel request, wiping anything queued
    ''' in requestMsgSet first. Returns True only for status 0. A Nothing request or a non-zero
    ''' status returns False directly; a missing response list or an exception reaches End Function
    ''' and so returns False, the default for Boolean.
    ''' </summary>
    Public Shared Function sQBDeleteInvoice(ByVal sInv As Dramelio.Invoices.Invoice, ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal TxnID As String) As Boolean
        If requestMsgSet Is Nothing Then Return False
        Try
            ' Failure to clear recovery data is ignored so the delete still goes ahead.
            Try
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try
            requestMsgSet.ClearRequests()
            Dim txnDel As ITxnDel = requestMsgSet.AppendTxnDelRq

            txnDel.TxnDelType.SetValue(ENTxnDelType.tdtInvoice)
            txnDel.TxnID.SetValue(TxnID)
            Dim response As IMsgSetResponse = Sm.DoRequests(requestMsgSet)
            If Not response.ResponseList Is Nothing Then
                ' One TxnDel was queued, so its status is at index 0.
                If (response.ResponseList.GetAt(0).StatusCode <> 0) Then Return False
                Return True
            Else
                ' Reached only when no response list came back; the log line is added and the
                ' result is still False.
                sInv.Log = sInv.Log & " Deleted ----------------------- **** ------------------------"
            End If
        Catch ex As Exception
            sInv.Log = sInv.Log & ex.Message + ex.StackTrace
        End Try
    End Function
    ''' <summary>
    ''' Instance form of sQBDeleteInvoice with the same return rules, appending its messages to this
    ''' invoice's log.
    ''' </summary>
    Public Function QBDeleteInvoice(ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal TxnID As String) As Boolean
        If requestMsgSet Is Nothing Then Return False
        Try
            Try
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try
            requestMsgSet.ClearRequests()
            Dim txnDel As ITxnDel = requestMsgSet.AppendTxnDelRq

            txnDel.TxnDelType.SetValue(ENTxnDelType.tdtInvoice)
            txnDel.TxnID.SetValue(TxnID)
            Dim response As IMsgSetResponse = Sm.DoRequests(requestMsgSet)
            If Not response.ResponseList Is Nothing Then
                If (response.ResponseList.GetAt(0).StatusCode <> 0) Then Return False
                Return True
            Else
                Me.Log = Me.Log & " Deleted ----------------------- **** ------------------------"
            End If
        Catch ex As Exception
            Me.Log = Me.Log & ex.Message + ex.StackTrace
        End Try
    End Function

    ''' <summary>
    ''' Adds Inv to QuickBooks as a new invoice. It first reports on any stored error-recovery
    ''' state, resending the saved message set when the earlier one failed, then builds one
    ''' InvoiceAdd with customer, dates, billing address, memo, item lines and expense lines. On
    ''' status 0 it copies the new TxnID onto Inv and calls MarkSync. Other statuses and exceptions
    ''' return False with details in LastError and the log.
    ''' </summary>
    Private Shared Function sQBCreateNewInvoice(ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal Inv As Dramelio.Invoices.Invoice) As Boolean

        Try
            requestMsgSet.ClearRequests()

            ' Recovery data is present only when an earlier message set was sent with recovery
            ' enabled and then not cleared.
            If Sm.IsErrorRecoveryInfo() Then


                'Creation of error recovery status msg set request
                Dim respMsgSet As IMsgSetResponse = Sm.GetErrorRecoveryStatus()
                ' Message set status codes are compared as strings: 9001 with EndsWith, the others
                ' exactly. The listed codes only write a log line, and any other code leads to the
                ' per-request status check below.
                If respMsgSet.Attributes.MessageSetStatusCode.Equals("600") Then
                    'Invalid checksum on the previous newMessageSetID.
                    Inv.Log = "Invalid checksum , The newMessageSetID "
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.EndsWith("9001") Then
                    'Invalid checksum on the previous newMessageSetID.
                    Inv.Log = "Invalid checksum. The newMessageSetID specified, matches the currently stored ID, but checksum fails. "
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.Equals("9002") Then
                    'No error recovery information available.
                    Inv.Log = "No stored response was found."
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.Equals("9004") Then
                    'Invalid message set id (too long)
                    Inv.Log = "Invalid MessageSetID, greater than 24 character was given."
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.Equals("9005") Then
                    'Unable to store response.
                    Inv.Log = "Unable to store response."
                Else
                    ' The stored response of the earlier set holds its first request's status.
                    Dim respRecover As IResponse = respMsgSet.ResponseList.GetAt(0)
                    ' Status 0 or a positive warning only logs. A negative status resends the
                    ' saved message set and, on success, logs the TxnNumber of the invoice it
                    ' returns.
                    Select Case respRecover.StatusCode
                        Case 0
                            'No error. Get stored resp
                            Inv.Log = "Last Request was processed and Invoice was added sucecessfully!"

                        Case Is > 0
                            'Warning re-issue after reading warning as in normal error processing
                            Inv.Log = "There was a warning but last request was proceed "
                        Case Else
                            'Error
                            'Re-issue the request
                            Inv.Log = "It seems that there was an error in processing last request"
                            Dim requestMsgSetToDo As IMsgSetRequest = Sm.GetSavedMsgSetRequest()
                            Dim response1 As IMsgSetResponse = Sm.DoRequests(requestMsgSetToDo)
                            'Processing the response
                            Dim res As IResponse = response1.ResponseList.GetAt(0)
                            Select Case res.StatusCode
                                Case 0
                                    ' Request Sucessful
                                    Dim recoveredInv As IInvoiceRet = res.Detail
                                    Inv.Log = ("Following invoices has been successfully submited")
                                    If (recoveredInv.TxnNumber Is Nothing) = False Then Inv.Log = "Txn Number=" & recoveredInv.TxnNumber.GetValue
                            End Select

                    End Select
                    ' Clear recovery info as these changes are considered committed now in QBO
                    Sm.ClearErrorRecovery()
                    Inv.Log = "Proceeding with current transaction"

                End If
            End If
            ' Whatever the recovery outcome, the method goes on to add the invoice; recovery data
            ' is cleared again here with errors ignored.
            Try
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try
            '<QBFC Note> addAppend a new invoice
            Dim invAdd As IInvoiceAdd = requestMsgSet.AppendInvoiceAddRq

            '<QBFC Note> Set field value for CustomerRef FullName
            Dim temp As String = Inv.ParentCase.ClientName
            ' CustomerRef is left unset when the case has no client name.
            If temp <> "" Then
                invAdd.CustomerRef.FullName.SetValue(Inv.ParentCase.ClientName)
            End If

            Dim datestr As String = Today

            ' TxnDate and DueDate both take the case open date, and the sync's existence window is
            ' built around that same date.
            invAdd.TxnDate.SetValue(Inv.ParentCase.OpenDate)

            Dim RefNum As String = Inv.Code
            ' The invoice code becomes RefNumber, the value sQBInvExist later matches exactly.
            invAdd.RefNumber.SetValue(RefNum)

            '<QBFC Note> Set field value for BillAddress Addr1
            invAdd.BillAddress.Addr1.SetValue(Inv.BillingInfo.Addr1)

            '<QBFC Note> Set field value for BillAddress Addr2
            invAdd.BillAddress.Addr2.SetValue(Inv.BillingInfo.Addr2)

            '<QBFC Note> Set field value for BillAddress Addr3
            invAdd.BillAddress.Addr3.SetValue(Inv.BillingInfo.Addr3)

            '<QBFC Note> Set field value for BillAddress Addr4
            invAdd.BillAddress.Addr4.SetValue(Inv.BillingInfo.Addr4)

            '<QBFC Note> Set field value for BillAddress City
            invAdd.BillAddress.City.SetValue(Inv.BillingInfo.City)

            '<QBFC Note> Set field value for BillAddress State
            invAdd.BillAddress.State.SetValue(Inv.BillingInfo.State)

            '<QBFC Note> Set field value for BillAddress PostalCode
            invAdd.BillAddress.PostalCode.SetValue(Inv.BillingInfo.ZipCode)

            '<QBFC Note> Set field value for BillAddress Country
            invAdd.BillAddress.Country.SetValue(Inv.BillingInfo.Country)
            ' PO number and terms come from BillingInfo like the address fields above, with
            ' ZipCode going to PostalCode.
            invAdd.PONumber.SetValue(Inv.BillingInfo.PoNumber)
            '<QBFC Note> Set field value for TermsRef FullName
            invAdd.TermsRef.FullName.SetValue(Inv.BillingInfo.Terms)
            invAdd.DueDate.SetValue(Inv.ParentCase.OpenDate)
            ' Memo layout matches the modify path: invoice attributes, then case attributes, then
            ' name and reference in front.
            Dim Memo As String = ""
            For i = 0 To Inv.Attributes.Count - 1
                Memo += " , " & Inv.Attributes(i).Title + " : " + Inv.Attributes.Item(i).Value
            Next
            For i = 0 To Inv.ParentCase.Attributes.Count - 1
                Memo += " , " & Inv.ParentCase.Attributes.Item(i).Title + " : " + Inv.ParentCase.Attributes.Item(i).Value
            Next

            If Inv.ParentCase.PersonName <> "" Then Memo = Inv.ParentCase.PersonName + " " + Memo
            If Inv.ParentCase.PersonReference <> "" Then Memo = Inv.ParentCase.PersonReference + " " + Memo
            invAdd.Memo.SetValue(Memo)
            '<QBFC Note> Set field value for CustomerMsgRef FullName
            invAdd.CustomerMsgRef.FullName.SetValue(Inv.BillingInfo.CustomerMsg)

            Dim invLine1 As IInvoiceLineAdd


            ' Each item becomes one line with its full name built as Name or Name:SubItemName, a
            ' description of Description and ExtraDesc joined by a space, the item's account and
            ' ExtendedPrice as rate.
            For Each anItem As CaseItem In Inv.Items
                invLine1 = invAdd.ORInvoiceLineAddList.Append.InvoiceLineAdd
                Dim customRef As String = ""
                customRef += anItem.Name
                customRef += IIf(anItem.SubItemID <> 0, ":" & anItem.SubItemName, "")
                invLine1.ItemRef.FullName.SetValue(customRef)

                invLine1.Desc.SetValue(anItem.Description & " " & anItem.ExtraDesc)

                invLine1.OverrideItemAccountRef.FullName.SetValue(anItem.Account)
                invLine1.ORRatePriceLevel.Rate.SetAsString(anItem.ExtendedPrice)

                ' Transaction items send Amount only; every other type sends Quantity and Amount,
                ' e.g. Qty 2 and Amount 30 give quantity 2 and amount 30.
                If anItem.Type <> Dramelio.Catalog.LineItemType.Transaction Then
                    invLine1.Quantity.SetValue(CDbl(anItem.Qty))
                    invLine1.Amount.SetValue(CDbl(anItem.Amount))
                Else
                    invLine1.Amount.SetValue(CDbl(anItem.Amount))
                End If
            Next
            ' Case expenses add lines only when Value is above 0 and the type is neither
            ' StatusReceived nor Discount. The item name is an underscore plus the type name, so a
            ' FEE of 12 gives item _FEE, description FEE, no rate and amount 12, while other types
            ' also set Rate to the value.
            For Each anExpense As Dramelio.Order.Expenses.CaseExpense In Inv.ParentCase.Expenses
                If anExpense.Value > 0 And anExpense.ItemType <> Dramelio.Catalog.CaseExpenseItemType.StatusReceived AndAlso anExpense.ItemType <> Dramelio.Catalog.CaseExpenseItemType.Discount Then
                    Dim invLine2 As IInvoiceLineAdd = invAdd.ORInvoiceLineAddList.Append.InvoiceLineAdd
                    Dim customRef As String = ""
                    customRef += "_" & anExpense.ItemType.ToString
                    invLine2.ItemRef.FullName.SetValue(customRef)

                    invLine2.Desc.SetValue(anExpense.ItemType.ToString)

                    If anExpense.ItemType <> Dramelio.Catalog.CaseExpenseItemType.FEE Then
                        invLine2.ORRatePriceLevel.Rate.SetAsString(anExpense.Value)
                    End If
                    invLine2.Amount.SetValue(CDbl(anExpense.Value))
                End If
            Next
            Dim Lresponse As IMsgSetResponse
            ' The add is the only request in the set, so its status is read at index 0.
            Lresponse = Sm.DoRequests(requestMsgSet)


            Dim xmlout As String = requestMsgSet.ToXMLString


            '<QBFC Note> The response is also a request message set.
            Dim addResponse As IResponse = Lresponse.ResponseList.GetAt(0)
            Dim InvRessponseStatusCode As Integer = addResponse.StatusCode
            Dim mTrLog As String = ""
            Dim invRet As IInvoiceRet
            ' Only status 0 counts; any other status, warnings included, sets LastError to the
            ' message with the code on the next line and returns False.
            If InvRessponseStatusCode = 0 Then
                invRet = addResponse.Detail
                ' The new TxnID is copied onto Inv before MarkSync is called.
                Inv.TxnID = invRet.TxnID.GetValue
                mTrLog += " Creating New Invoice Successfully # " & Inv.ID & " For Case " & Inv.CaseID
                Inv.MarkSync(Nothing, True)
            Else
                Inv.LastError = addResponse.StatusMessage
                Inv.LastError += vbCrLf & addResponse.StatusCode
                Inv.Log = Inv.LastError
                Return False
            End If

            Dim invLineRetList As IORInvoiceLineRetList = invRet.ORInvoiceLineRetList

            Inv.Log = mTrLog
            Return True

        Catch ex As Exception
            ' Exceptions are written to the invoice, the event log and the action log and reported
            ' as False, so the sync caller sees a plain failure.
            Inv.LastError = "Error Happened in Invoice.SendToQB" + vbCrLf
            Inv.LastError = ex.Message + vbCrLf & "<br/>" & ex.StackTrace
            Inv.Log = Inv.LastError + vbCrLf & "Invoice has not been added to the quick books , check the log "
            Common.Services.WriteToEventLog(Inv.LastError, EventLogEntryType.Error, "System")
            Common.Services.WrLogAction("Invoice " & Inv.Code & "  Failed To Sync at " & Now(), Inv.ParentCase.CreatorID, ActionType.Export, Inv.ID, GADocumentType.Invoice, Inv.CaseID, Nothing)

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Instance form of sQBCreateNewInvoice, with the same recovery handling and the same
    ''' InvoiceAdd built from this invoice's code, billing info, items and case expenses, storing
    ''' the new TxnID on Me.
    ''' </summary>
    Private Function QBCreateNewInvoice(ByVal requestMsgSet As IMsgSetRequest, ByVal Sm As QBSessionManager, ByVal Inv As Dramelio.Invoices.Invoice) As Boolean

        Try
            requestMsgSet.ClearRequests()

            If Sm.IsErrorRecoveryInfo() Then


                'Creation of error recovery status msg set request
                Dim respMsgSet As IMsgSetResponse = Sm.GetErrorRecoveryStatus()
                If respMsgSet.Attributes.MessageSetStatusCode.Equals("600") Then
                    'Invalid checksum on the previous newMessageSetID.
                    Log = "Invalid checksum , The newMessageSetID "
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.EndsWith("9001") Then
                    'Invalid checksum on the previous newMessageSetID.
                    Log = "Invalid checksum. The newMessageSetID specified, matches the currently stored ID, but checksum fails. "
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.Equals("9002") Then
                    'No error recovery information available.
                    Log = "No stored response was found."
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.Equals("9004") Then
                    'Invalid message set id (too long)
                    Log = "Invalid MessageSetID, greater than 24 character was given."
                ElseIf respMsgSet.Attributes.MessageSetStatusCode.Equals("9005") Then
                    'Unable to store response.
                    Log = "Unable to store response."
                Else
                    Dim respRecover As IResponse = respMsgSet.ResponseList.GetAt(0)
                    ' Same recovery outcomes as the shared form; some of the messages go to mLog
                    ' instead of Log.
                    Select Case respRecover.StatusCode
                        Case 0
                            'No error. Get stored resp
                            mLog = "Last Request was processed and Invoice was added sucecessfully!"

                        Case Is > 0
                            'Warning re-issue after reading warning as in normal error processing
                            mLog = "There was a warning but last request was proceed "
                        Case Else
                            'Error
                            'Re-issue the request
                            Log = "It seems that there was an error in processing last request"
                            Dim requestMsgSetToDo As IMsgSetRequest = Sm.GetSavedMsgSetRequest()
                            Dim response1 As IMsgSetResponse = Sm.DoRequests(requestMsgSetToDo)
                            'Processing the response
                            Dim res As IResponse = response1.ResponseList.GetAt(0)
                            Select Case res.StatusCode
                                Case 0
                                    ' Request Sucessful
                                    Dim recoveredInv As IInvoiceRet = res.Detail
                                    mLog = ("Following invoices has been successfully submited")
                                    If (recoveredInv.TxnNumber Is Nothing) = False Then Me.Log = "Txn Number=" & recoveredInv.TxnNumber.GetValue
                            End Select

                    End Select
                    ' Clear recovery info as these changes are considered committed now in QBO
                    Sm.ClearErrorRecovery()
                    mLog = "Proceeding with current transaction"

                End If
            End If
            ' Recovery data is cleared again before the add, with errors ignored, whatever the
            ' branch above did.
            Try
                Sm.ClearErrorRecovery()
            Catch ex As Exception
            End Try
            '<QBFC Note> addAppend a new invoice
            Dim invAdd As IInvoiceAdd = requestMsgSet.AppendInvoiceAddRq

            '<QBFC Note> Set field value for CustomerRef FullName
            Dim temp As String = ParentCase.ClientName
            If temp <> "" Then
                invAdd.CustomerRef.FullName.SetValue(Me.ParentCase.ClientName)
            End If

            Dim datestr As String = Today

            ' TxnDate and DueDate come from the parent case's open date, as in the shared form.
            invAdd.TxnDate.SetValue(Me.ParentCase.OpenDate)

            Dim RefNum As String = Me.Code
            invAdd.RefNumber.SetValue(RefNum)

            '<QBFC Note> Set field value for BillAddress Addr1
            invAdd.BillAddress.Addr1.SetValue(Me.BillingInfo.Addr1)

            '<QBFC Note> Set field value for BillAddress Addr2
            invAdd.BillAddress.Addr2.SetValue(Me.BillingInfo.Addr2)

            '<QBFC Note> Set field value for BillAddress Addr3
            invAdd.BillAddress.Addr3.SetValue(Me.BillingInfo.Addr3)

            '<QBFC Note> Set field value for BillAddress Addr4
            invAdd.BillAddress.Addr4.SetValue(Me.BillingInfo.Addr4)

            '<QBFC Note> Set field value for BillAddress City
            invAdd.BillAddress.City.SetValue(Me.BillingInfo.City)

            '<QBFC Note> Set field value for BillAddress State
            invAdd.BillAddress.State.SetValue(Me.BillingInfo.State)

            '<QBFC Note> Set field value for BillAddress PostalCode
            invAdd.BillAddress.PostalCode.SetValue(Me.BillingInfo.ZipCode)

            '<QBFC Note> Set field value for BillAddress Country
            invAdd.BillAddress.Country.SetValue(Me.BillingInfo.Country)
            invAdd.PONumber.SetValue(Me.BillingInfo.PoNumber)
            '<QBFC Note> Set field value for TermsRef FullName
            invAdd.TermsRef.FullName.SetValue(Me.BillingInfo.Terms)
            invAdd.DueDate.SetValue(Me.ParentCase.OpenDate)
            Dim Memo As String = ""
            For i = 0 To Attributes.Count - 1
                Memo += " , " & Attributes(i).Title + " : " + Attributes.Item(i).Value
            Next
            For i = 0 To ParentCase.Attributes.Count - 1
                Memo += " , " & ParentCase.Attributes(i).Title + " : " + ParentCase.Attributes.Item(i).Value
            Next

            If ParentCase.PersonName <> "" Then Memo = ParentCase.PersonName + " " + Memo
            If ParentCase.PersonReference <> "" Then Memo = ParentCase.PersonReference + " " + Memo
            invAdd.Memo.SetValue(Memo)
            '<QBFC Note> Set field value for CustomerMsgRef FullName
            invAdd.CustomerMsgRef.FullName.SetValue(BillingInfo.CustomerMsg)

            Dim invLine1 As IInvoiceLineAdd

            ' Lines follow the shared form's rule: Transaction items send Amount only, all others
            ' Quantity and Amount.
            For Each anItem As CaseItem In Items
                invLine1 = invAdd.ORInvoiceLineAddList.Append.InvoiceLineAdd
                Dim customRef As String = ""
                customRef += anItem.Name
                customRef += IIf(anItem.SubItemID <> 0, ":" & anItem.SubItemName, "")
                invLine1.ItemRef.FullName.SetValue(customRef)

                invLine1.Desc.SetValue(anItem.Description & " " & anItem.ExtraDesc)

                invLine1.OverrideItemAccountRef.FullName.SetValue(anItem.Account)
                invLine1.ORRatePriceLevel.Rate.SetAsString(anItem.ExtendedPrice)

                If anItem.Type <> Dramelio.Catalog.LineItemType.Transaction Then
                    invLine1.Quantity.SetValue(CDbl(anItem.Qty))
                    invLine1.Amount.SetValue(CDbl(anItem.Amount))
                Else
                    invLine1.Amount.SetValue(CDbl(anItem.Amount))
                End If
            Next
            ' Expense filter and line layout match the shared form, including the missing rate on
            ' FEE lines.
            For Each anExpense As Dramelio.Order.Expenses.CaseExpense In ParentCase.Expenses
                If anExpense.Value > 0 And anExpense.ItemType <> Dramelio.Catalog.CaseExpenseItemType.StatusReceived AndAlso anExpense.ItemType <> Dramelio.Catalog.CaseExpenseItemType.Discount Then
                    Dim invLine2 As IInvoiceLineAdd = invAdd.ORInvoiceLineAddList.Append.InvoiceLineAdd
                    Dim customRef As String = ""
                    customRef += "_" & anExpense.ItemType.ToString
                    invLine2.ItemRef.FullName.SetValue(customRef)

                    invLine2.Desc.SetValue(anExpense.ItemType.ToString)

                    If anExpense.ItemType <> Dramelio.Catalog.CaseExpenseItemType.FEE Then
                        invLine2.ORRatePriceLevel.Rate.SetAsString(anExpense.Value)
                    End If
                    invLine2.Amount.SetValue(CDbl(anExpense.Value))
                End If
            Next
            Dim Lresponse As IMsgSetResponse
            Lresponse = Sm.DoRequests(requestMsgSet)


            Dim xmlout As String = requestMsgSet.ToXMLString


            '<QBFC Note> The response is also a request message set.
            Dim addResponse As IResponse = Lresponse.ResponseList.GetAt(0)
            Dim InvRessponseStatusCode As Integer = addResponse.StatusCode
            Dim mTrLog As String = ""
            Dim invRet As IInvoiceRet
            ' Success is status 0 only; any other status fills LastError and the log and returns
            ' False.
            If InvRessponseStatusCode = 0 Then
                invRet = addResponse.Detail
                Me.TxnID = invRet.TxnID.GetValue
                mTrLog += " Creating New Invoice Successfully # " & ID & " For Case " & CaseID
                MarkSync(Nothing, True)
            Else
                Me.LastError = addResponse.StatusMessage
                Me.LastError += vbCrLf & addResponse.StatusCode
                Me.Log = Me.LastError
                Return False
            End If

            Dim invLineRetList As IORInvoiceLineRetList = invRet.ORInvoiceLineRetList

            Me.Log = mTrLog
            Return True

        Catch ex As Exception
            Me.LastError = "Error Happened in Invoice.SendToQB" + vbCrLf
            Me.LastError = ex.Message + vbCrLf & "<br/>" & ex.StackTrace
            Me.Log = Me.LastError + vbCrLf & "Invoice has not been added to the quick books , check the log "
            Common.Services.WriteToEventLog(Me.LastError, EventLogEntryType.Error, "System")
            Common.Services.WrLogAction("Invoice " & Me.Code & "  Failed To Sync at " & Now(), Me.ParentCase.CreatorID, ActionType.Export, Me.ID, GADocumentType.Invoice, Me.CaseID, Nothing)

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Passes the parent job case to the base invoice constructor.
    ''' </summary>
    Public Sub New(ByVal prt As Dramelio.Order.JobCase)
        MyBase.New(prt)
    End Sub

    ''' <summary>
    ''' Parameterless constructor that sets nothing of its own.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
End Namespace
