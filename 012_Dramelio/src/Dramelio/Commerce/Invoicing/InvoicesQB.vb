' Sends the invoices held in this collection to QuickBooks through a QBFC session manager and
' reports progress through events. SyncQB opens one session and first replays pending delete
' actions from the SynItems table. It re-adds each invoice deleted there to this collection, so
' the main loop exports it again. Each invoice is then sent with InvoiceQB.sSyncQB, successes and
' failures are counted, and a per-invoice summary is appended to AdminMail. The session is ended
' and closed on both the normal and the error path, and QbSeachInvs queries invoices by reference
' number on a session the caller has already opened.
Imports QBFC7Lib
Imports Dramelio.Common
Imports Dramelio.Commerce.Billing
Imports Dramelio.Data.Tools
Imports Dramelio.Data
Imports Dramelio.Invoices
Imports Dramelio.Order

Namespace Dramelio.Commerce.Invoicing
    Public Class InvoicesQB
        Inherits InvoiceCollection
        Public Sub New(ParentCase As JobCase)
            MyBase.New(ParentCase)
            ' Parent is kept so the delete replay can build InvoiceQB objects against the same
            ' case.
            Parent = ParentCase
        End Sub

        ''' <summary>
        ''' SyncStart is raised twice per run: first with a Nothing sender and a fixed count of 10
        ''' before the session opens, then with Me and the collection count.
        ''' </summary>
        Public Event SyncStart(ByVal sender As Object, ItemsCount As Integer)
        Public Event SyncingItem(ByVal sender As Object, ItemIndex As Integer, ItemsCount As Integer, Text As String)
        Public Event SyncFinished(ByVal sender As Object)
        Public Event SyncError(ByVal Err As Exception)

        Public Function SyncQB(Optional ByVal DupFromDateStr As String = "1/1/1000", Optional ByVal DupToDateStr As String = "1/1/1000") As Boolean
            ' With no invoices, no session is opened and SyncStart is never raised, but listeners
            ' still receive SyncFinished.
            If Me.Count = 0 Then
                RaiseEvent SyncFinished(Me)
                Exit Function
            End If
            ' Counters are reset here so that they describe only this run.
            CasesSentCount = 0 : CasesFailCount = 0
            RaiseEvent SyncStart(Nothing, 10)

            Dim sessionManager As QBSessionManager = Nothing

            Try
                Dim sessionManagerGuid As Guid
                sessionManagerGuid = New Guid("FC3C4882-C13E-46E7-96F1-CEE3133207B7")
                ' The session manager class carries this CLSID; a missing SDK fails here and is
                ' handled by the Catch below.
                sessionManager = New QBSessionManager

                QbServices.OpenQBSession(sessionManager)

                Dim msgSetRequest As IMsgSetRequest
                msgSetRequest = QbServices.getLatestMsgSetRequest(sessionManager)
                msgSetRequest.ClearRequests()

                Dim strErrorRecoveryID As String
                strErrorRecoveryID = "{E74068B5-0D6D-454d-B0FD-BDDF93CE67C3}"
                ' Error recovery uses a fixed recovery ID and keeps all message-set info, so the
                ' SDK can recover a message set left unfinished by an earlier run.
                sessionManager.ErrorRecoveryID.SetValue(strErrorRecoveryID)
                sessionManager.EnableErrorRecovery = True
                sessionManager.SaveAllMsgSetRequestInfo = True

                RaiseEvent SyncStart(Me, Me.Count)
                Dim c As Integer = 0
                ' Only unsynced rows with a TxnID that is neither empty nor '0' are read; rows
                ' whose Action is not Delete are still counted in c but otherwise left alone.
                Using RD = ExecuteReader("Select * from SynItems where Synced=0 and txnID <> '' and TxnID <> '0' ", Nothing, GetConnectionString())
                    While (RD.Read())
                        ' Any exception for one row is swallowed so that the remaining rows are
                        ' still processed.
                        Try
                            If RD("Action") = EnforceSyncAction.Delete Then
                                Dim QbI = New InvoiceQB(Parent) : QbI.Log += "Enforce QbDeleteting"
                                ' On a successful delete the row is marked synced, and the invoice
                                ' is reloaded by InvCode, flagged as not exported, saved and
                                ' appended to this collection. The loop below then sends it again;
                                ' on failure the accumulated log goes to the event log.
                                If QbI.QBDeleteInvoice(msgSetRequest, sessionManager, RD("TxnID")) Then
                                    ExecuteNonQuery("Update SynItems Set Synced=1 , SyncDate=@SyncDate", GetConnectionString(), {New SqlClient.SqlParameter("SyncDate", Today)})
                                    QbI = New Invoice(RD("InvCode").ToString) : QbI.Log += "Enforce QbDeleted"
                                    Dim DC = New DataCon(GetConnectionString)
                                    QbI.Exported = False
                                    QbI.Save(Nothing)
                                    Me.Add(QbI)
                                    QbI.Log += "Reexport the invoice "
                                Else
                                    WriteToEventLog("Enforec Sync Deleteing error " & QbI.Log, EventLogEntryType.Error, "Application")
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                        c += 1
                    End While
                End Using

                If c > 0 Then WriteToEventLog("Enforec Sync Count " & c, EventLogEntryType.Warning, "Application")
                Dim CrntId As Integer = 0
                For Each inv In Me
                    ' Invoices without a case are skipped and not counted, so SyncingItem indices
                    ' number only the invoices actually sent.
                    If inv.CaseID = 0 Then Continue For
                    ' The case is reloaded only when it differs, because its DueDate is copied
                    ' into the billing info below.
                    If inv.ParentCase.ID <> inv.CaseID Then inv.ParentCase.Load(inv.CaseID, False, False)
                    CrntId += 1
                    RaiseEvent SyncingItem(Me, CrntId, Me.Count, "")
                    ' Term and CustomerMsg are collection-level: the first empty value is filled
                    ' from the default and then reused for all later invoices, and if no default
                    ' exists the lookup repeats for the next invoice.
                    If Term = "" Then Dim T = Dramelio.Financial.Term.GetDefault(Financial.TermType.Invoice) : If T IsNot Nothing Then Term = T.Name
                    If CustomerMsg = "" Then Dim T = Dramelio.Financial.Term.GetDefault(Financial.TermType.CustomerMsg) : If T IsNot Nothing Then CustomerMsg = T.Name
                    inv.BillingInfo.Terms = Term
                    inv.BillingInfo.DueDate = inv.ParentCase.DueDate
                    inv.BillingInfo.CustomerMsg = CustomerMsg
                    ' The result of sSyncQB decides which counter grows.
                    If InvoiceQB.sSyncQB(inv, sessionManager, DupFromDateStr, DupToDateStr) Then
                        CasesSentCount += 1
                    Else
                        CasesFailCount += 1
                    End If
                    ' The log is tidied for the mail: "Sending - OK" loses its hyphen, is
                    ' lowercased and has "ending" removed, leaving "s  ok".
                    inv.Log = inv.Log.Replace("-", "")
                    inv.Log = inv.Log.ToLower.Replace("ending", "")
                    ' An empty or blank log is reported as " > Success".
                    AdminMail += "Invoice # : " & inv.Code & vbCrLf & IIf(inv.Log.Trim() = "", " > Success", inv.Log) & vbCrLf

                Next
                sessionManager.EndSession()
                sessionManager.CloseConnection()
            Catch ex As Exception
                ' sessionManager is Nothing if construction failed, so each call is guarded; on an
                ' exception the session is ended and then closed, in the same order as on the
                ' normal path.
                If Not sessionManager Is Nothing Then sessionManager.EndSession()
                If Not sessionManager Is Nothing Then sessionManager.CloseConnection()
                LastError = ex.Message & vbCrLf & ex.StackTrace
                Try
                    ' A failing notification is ignored so that the original exception is still
                    ' raised to SyncError and rethrown.
                    Notifications.Notfiy(Me.GetType.Name, ActionType.UnHandledException, LastError, "")
                Catch ex2 As Exception

                End Try
                RaiseEvent SyncError(ex)
                Throw
            Finally
                Try
                    ' SyncFinished is raised on every path once the empty check has passed, and
                    ' exceptions thrown by its handlers are ignored.
                    RaiseEvent SyncFinished(Me)
                Catch ex As Exception
                End Try
            End Try

        End Function
        ''' <summary>
        ''' Clears rq, appends one existence query per invoice and runs them all, but inspects only
        ''' the first response; a status of 1 or 1000 and above returns Nothing.
        ''' </summary>
        Function CheckExistance(rq As IMsgSetRequest, sm As QBSessionManager) As IInvoiceRet
            rq.ClearRequests()
            For Each inv In Me
                ' The search window spans one day on each side of the invoice date, so an invoice
                ' dated day D is searched from D-1 through D+1.
                InvoiceQB.sQBInvExist(inv, rq, sm, inv.Code, inv.InvDate.AddDays(-1), inv.InvDate.AddDays(1), True)
            Next
            Dim msgSetResponse As IMsgSetResponse
            msgSetResponse = sm.DoRequests(rq)
            Dim responseList As IResponse
            responseList = msgSetResponse.ResponseList.GetAt(0)
            Dim httpStatusDesc As String
            Dim invRetListOut As IInvoiceRet = Nothing
            If responseList.StatusCode >= 1000 Or responseList.StatusCode = 1 Then
                If responseList.StatusCode = 1 Then
                Else
                    httpStatusDesc = "Error occured.  Status Code = " & responseList.StatusCode & ", Status Message = " & responseList.StatusMessage & ", Status Severity = " & responseList.StatusSeverity
                End If
                Return Nothing
            End If
            Dim invRetList As IInvoiceRetList
            invRetList = responseList.Detail
            Dim coll As New ArrayList
            Dim icount As Object
            For icount = 0 To invRetList.Count - 1
            Next icount
            If invRetList.Count > 1 Then
                For icount = 1 To invRetList.Count - 1
                Next icount
            End If
            If Not invRetListOut Is Nothing Then
                Return invRetListOut
            Else
                Return Nothing
            End If
        End Function
        Function QbSeachInvs(ByVal Sm As QBSessionManager, InvCodes As ArrayList, fromDt As Date, todate As Date, maxreturn As Integer) As IInvoiceRetList
            Dim msgSetRequest As IMsgSetRequest
            msgSetRequest = QbServices.getLatestMsgSetRequest(Sm)
            Try
                msgSetRequest.ClearRequests()
                ' Failures while clearing old requests or error-recovery data are ignored so that
                ' the query can still be sent.
                Sm.ClearErrorRecovery()
            Catch ex As Exception

            End Try
            Try

                Dim InvQuery As IInvoiceQuery
                InvQuery = msgSetRequest.AppendInvoiceQueryRq()

                ' Linked transactions and line items are excluded, so only invoice header data is
                ' returned.
                InvQuery.IncludeLinkedTxns.SetValue(False)
                InvQuery.IncludeLineItems.SetValue(False)
                Dim InvFliter = InvQuery.ORInvoiceQuery.InvoiceFilter
                For i = 0 To InvCodes.Count - 1
                    ' Reference numbers are matched case-sensitively, one entry per code in
                    ' InvCodes.
                    InvQuery.ORInvoiceQuery.RefNumberCaseSensitiveList.Add(InvCodes(i))
                Next
                ' roeContinue lets the SDK keep processing the message set after an error instead
                ' of stopping.
                msgSetRequest.Attributes.OnError = ENRqOnError.roeContinue
                Dim msgSetResponse As IMsgSetResponse
                msgSetResponse = Sm.DoRequests(msgSetRequest)

                Dim responseList As IResponse
                responseList = msgSetResponse.ResponseList.GetAt(0)
                Dim httpStatusDesc As String
                Dim invRetListOut As IInvoiceRet = Nothing
                ' Status 1 returns Nothing as an empty result; 1000 and above throws with code,
                ' message and severity; any other non-zero status throws with its message; only 0
                ' returns the invoice list.
                If responseList.StatusCode >= 1000 Or responseList.StatusCode = 1 Then
                    If responseList.StatusCode = 1 Then
                    Else
                        httpStatusDesc = "Error occured.  Status Code = " & responseList.StatusCode & ", Status Message = " & responseList.StatusMessage & ", Status Severity = " & responseList.StatusSeverity
                        Throw New Exception(httpStatusDesc)
                    End If
                    Return Nothing
                End If
                If responseList.StatusCode <> 0 Then
                    Throw New Exception(responseList.StatusMessage)
                End If
                Return responseList.Detail

            Catch ex As Exception
                ' Rethrowing with Throw keeps the original stack trace for the caller.
                Throw
            End Try
        End Function

    End Class
End Namespace
