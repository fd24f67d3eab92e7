' Keeps local payment options and QBFC payment methods in step, mainly by pushing unsynced local
' options to QB. SyncQB drives the run. It loads the unsynced local options, stores the session in
' QBManger and reads the QB payment-method list once into QBPMTMethod. Each local option then goes
' to SyncDBObject, which puts it in CrPMTMethod, asks QBCheckExist for a QB entry of the same kind
' and name, and calls AddQBObject when there is none. QBManger must be assigned before
' GetQbObjects or AddQBObject runs, because both use that field rather than a parameter. Success
' and failure counts and SyncLog build up across calls on one instance.
Imports Dramelio.Payments
Imports Dramelio.Data
Imports Dramelio.Common
Imports QBFC7Lib

Namespace Dramelio.QuickBooks

    ''' <summary>
    ''' Extends Payment method with sync
    ''' </summary>
    Public Class PaymentMethodSync
        Inherits PaymentOption
        Implements IQBSyncObject, IQBSync

        ''' <summary>
        ''' Session shared by GetQbObjects, AddQBObject and ClearErrorRecovery. It is assigned only
        ''' in SyncQB, so those methods need SyncQB to have run first.
        ''' </summary>
        Dim QBManger As QBFC7Lib.QBSessionManager
        ''' <summary>
        ''' Snapshot of the QB payment-method list, read once per SyncQB call. It is Nothing when
        ''' the query failed, and QBCheckExist then reports no match.
        ''' </summary>
        Dim QBPMTMethod As IPaymentMethodRetList
        ''' <summary>
        ''' The local option being matched. SyncDBObject sets it before calling QBCheckExist, which
        ''' reads this field rather than taking the option as an argument.
        ''' </summary>
        Dim CrPMTMethod As Dramelio.Payments.PaymentOption
        Dim DBPMTMethods As Dramelio.Payments.PaymentOptionCollection
        ''' <summary>
        ''' Incremented only by AddQBObject, on a zero status code. It is never reset here, so
        ''' totals carry over between SyncQB calls on the same instance.
        ''' </summary>
        Dim m_SyncedItems As Integer = 0
        ''' <summary>
        ''' Incremented by AddQBObject on a non-zero status or an exception. Failures inside
        ''' UpdateDB are logged but not counted.
        ''' </summary>
        Dim m_FailedItems As Integer = 0
        Dim m_SyncType As SyncType
        Dim m_SyncLog As String

        Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
        Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
        Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart

        ''' <summary>
        ''' Sends one PaymentMethodQuery with no filters and returns the Detail of the first
        ''' response. It does so only when the response list is non-empty, the status is zero and
        ''' the response type is a payment-method query. Every other outcome returns Nothing.
        ''' Exceptions append their message and stack trace to SyncLog.
        ''' </summary>
        Public Function GetQbObjects(ByVal Sm As QBFC7Lib.QBSessionManager) As IPaymentMethodRetList
            Try
                Dim msgSet As IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
                Dim methodQuery As IPaymentMethodQuery = msgSet.AppendPaymentMethodQueryRq
                Dim responseSet As IMsgSetResponse = QBManger.DoRequests(msgSet)
                ' A non-zero status or an empty response list returns Nothing without writing to
                ' SyncLog.
                If ((responseSet.ResponseList Is Nothing = False) AndAlso (responseSet.ResponseList.Count > 0) AndAlso (responseSet.ResponseList.GetAt(0).StatusCode = 0)) Then
                    Dim response As IResponse = responseSet.ResponseList.GetAt(0)
                    If (response.Type.GetValue = ENResponseType.rtPaymentMethodQueryRs) Then
                        Return response.Detail
                    End If
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                SyncLog += ex.Message + ex.StackTrace
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Linear search of the cached QB list for an entry matching CrPMTMethod. A match needs
        ''' both an exact name equality and a QB kind paired with the local type. Some QB kinds
        ''' serve two local types, the same pairs AddQBObject writes: pmtOtherCreditCard for
        ''' CreditCard or AisleBuyer, pmtCash for Cash or iTunes, pmtCheck for Check or MoneyOrder.
        ''' Example: a local MoneyOrder option named "MO" matches a QB pmtCheck entry named "MO",
        ''' but not a pmtCash entry named "MO". No case handles pmtOther, so a QB entry of that kind
        ''' is never returned.
        ''' </summary>
        Public Function QBCheckExist(ByVal Sm As QBFC7Lib.QBSessionManager) As IPaymentMethodRet
            If QBPMTMethod Is Nothing Then
                Return Nothing
            End If

            Dim SyncPMTmethod As Dramelio.Payments.PaymentOptionType

            SyncPMTmethod = CrPMTMethod.PaymentType

            For I As Integer = 0 To QBPMTMethod.Count - 1

                Dim qbPMT As IPaymentMethodRet = QBPMTMethod.GetAt(I)

                Dim QBPMType As ENPaymentMethodType
                Dim QBPMTName As String = Nothing
                If qbPMT.Name Is Nothing = False Then
                    QBPMTName = qbPMT.Name.GetValue
                End If

                Try
                    ' An entry without a kind is skipped, and the search goes on with later
                    ' entries.
                    If qbPMT.PaymentMethodType Is Nothing = True Then
                        Continue For
                    End If
                    QBPMType = qbPMT.PaymentMethodType.GetValue
                Catch ex As Exception

                End Try
                Select Case QBPMType
                    Case ENPaymentMethodType.pmtAmericanExpress
                        If SyncPMTmethod = PaymentOptionType.AmericanExpress AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtDiscover
                        If SyncPMTmethod = PaymentOptionType.Discover AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtMasterCard
                        If SyncPMTmethod = PaymentOptionType.MasterCard AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtOtherCreditCard
                        If SyncPMTmethod = PaymentOptionType.CreditCard AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                        If SyncPMTmethod = PaymentOptionType.AisleBuyer AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtVisa
                        If SyncPMTmethod = PaymentOptionType.Visa AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtECheck
                        If SyncPMTmethod = PaymentOptionType.eCheck AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtGiftCard
                        If SyncPMTmethod = PaymentOptionType.GiftCard AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtCash
                        If SyncPMTmethod = PaymentOptionType.Cash AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                        If SyncPMTmethod = PaymentOptionType.iTunes AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtCheck
                        If SyncPMTmethod = PaymentOptionType.Check AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                        If SyncPMTmethod = PaymentOptionType.MoneyOrder AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                    Case ENPaymentMethodType.pmtDebitCard
                        If SyncPMTmethod = PaymentOptionType.DebitCard AndAlso CrPMTMethod.Name = QBPMTName Then
                            Return qbPMT
                        End If
                End Select

            Next

            ' Reached when no entry matched; SyncDBObject then adds the option to QB.
            Return Nothing
        End Function

        ''' <summary>
        ''' Any exception from clearing is swallowed, so a failure here does not stop the add
        ''' request that follows.
        ''' </summary>
        Private Sub ClearErrorRecovery()
            Try
                QBManger.ClearErrorRecovery()
            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Copies a QB payment method into a local option and saves it, creating a new
        ''' PaymentOption when SyncObject is Nothing. The result is always Nothing. Any exception,
        ''' including a missing Name at the first assignment, is appended to SyncLog and skips Save.
        ''' </summary>
        Public Function UpdateDB(ByVal QbObject As IPaymentMethodRet, ByVal SyncObject As Dramelio.Payments.PaymentOption) As Object
            If QbObject Is Nothing Then
                Return Nothing
            End If
            Try
                If SyncObject Is Nothing Then
                    SyncObject = New PaymentOption
                End If
                SyncObject.Name = QbObject.Name.GetValue
                If QbObject.Name.GetValue Is Nothing = False Then
                    SyncObject.Name = QbObject.Name.GetValue
                End If
                ' This is late bound through CObj, so the member is resolved only at run time. If
                ' it throws, Comment is left as it was.
                Try
                    SyncObject.Comment = CObj(QbObject).AccountNumber.GetValue()
                Catch exComment As Exception

                End Try
                ' Local Status follows the QB IsActive flag.
                SyncObject.Status = QbObject.IsActive.GetValue

                ' This is the reverse of the AddQBObject mapping, but shared kinds resolve to one
                ' local type. pmtCash always becomes Cash, pmtCheck becomes Check,
                ' pmtOtherCreditCard becomes CreditCard and pmtOther becomes iTunes. A kind not
                ' listed leaves PaymentType unchanged.
                Select Case QbObject.PaymentMethodType.GetValue
                    Case ENPaymentMethodType.pmtAmericanExpress
                        SyncObject.PaymentType = Payments.PaymentOptionType.AmericanExpress
                    Case ENPaymentMethodType.pmtCash
                        SyncObject.PaymentType = Payments.PaymentOptionType.Cash
                    Case ENPaymentMethodType.pmtCheck
                        SyncObject.PaymentType = Payments.PaymentOptionType.Check
                    Case ENPaymentMethodType.pmtDebitCard
                        SyncObject.PaymentType = Payments.PaymentOptionType.DebitCard
                    Case ENPaymentMethodType.pmtDiscover
                        SyncObject.PaymentType = Payments.PaymentOptionType.Discover
                    Case ENPaymentMethodType.pmtECheck
                        SyncObject.PaymentType = Payments.PaymentOptionType.eCheck
                    Case ENPaymentMethodType.pmtGiftCard
                        SyncObject.PaymentType = Payments.PaymentOptionType.GiftCard
                    Case ENPaymentMethodType.pmtMasterCard
                        SyncObject.PaymentType = Payments.PaymentOptionType.MasterCard
                    Case ENPaymentMethodType.pmtOtherCreditCard
                        SyncObject.PaymentType = Payments.PaymentOptionType.CreditCard
                    Case ENPaymentMethodType.pmtVisa
                        SyncObject.PaymentType = Payments.PaymentOptionType.Visa
                    Case ENPaymentMethodType.pmtOther
                        SyncObject.PaymentType = Payments.PaymentOptionType.iTunes
                End Select
                SyncObject.Save()
            Catch ex As Exception
                SyncLog += ex.Message + " " + ex.StackTrace
            End Try
            Return Nothing
        End Function

        Public Property SyncType As SyncType Implements IQBSyncObject.SyncType
            Get
                Return m_SyncType
            End Get
            Set(ByVal value As SyncType)
                m_SyncType = value
            End Set
        End Property

        Public ReadOnly Property FailedItems As Integer Implements IQBSyncObject.FailedItems
            Get
                Return m_FailedItems
            End Get
        End Property

        Public ReadOnly Property SyncedItems As Integer Implements IQBSyncObject.SyncedItems
            Get
                Return m_SyncedItems
            End Get
        End Property

        Public Property SyncLog As String Implements IQBSyncObject.SyncLog
            Get
                Return m_SyncLog
            End Get
            Set(ByVal value As String)
                m_SyncLog = value
            End Set
        End Property

        Public Function UpdateQB(ByVal QbObject As IAccountRet, ByVal PMT As Dramelio.Payments.PaymentOption) As Object
            If QbObject Is Nothing Or PMT Is Nothing Then
                Return Nothing
            End If
            Try

            Catch ex As Exception

            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Creates one active QB payment method from a local option and returns its new ListID. It
        ''' counts success when the status is zero, even if the ListID cannot be read afterwards. A
        ''' non-zero status or an exception is logged and counted as a failure. SyncDBObject ignores
        ''' the returned value.
        ''' </summary>
        Private Function AddQBObject(ByVal PMT As Dramelio.Payments.PaymentOption) As Object
            If PMT Is Nothing Then
                Return Nothing
            End If
            Dim msgSet As IMsgSetRequest = QbServices.getLatestMsgSetRequest(QBManger)
            ClearErrorRecovery()
            ' Clears any requests already on the set, so the request sent below carries only the
            ' add appended next.
            msgSet.ClearRequests()
            If msgSet Is Nothing Then
                Return Nothing
            End If
            Try
                Dim pmtAdd As IPaymentMethodAdd = msgSet.AppendPaymentMethodAddRq
                pmtAdd.Name.SetValue(PMT.Name)
                pmtAdd.IsActive.SetValue(True)
                ' Pairs of local types share one QB kind here, matching the pairs QBCheckExist
                ' tests. For example, an iTunes option is sent as pmtCash and later found again by
                ' its name.
                Select Case PMT.PaymentType
                    Case PaymentOptionType.AmericanExpress
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtAmericanExpress)
                    Case PaymentOptionType.Cash, PaymentOptionType.iTunes
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtCash)
                    Case PaymentOptionType.Check, PaymentOptionType.MoneyOrder
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtCheck)
                    Case PaymentOptionType.DebitCard
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtDebitCard)
                    Case PaymentOptionType.Discover
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtDiscover)
                    Case PaymentOptionType.eCheck
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtECheck)
                    Case PaymentOptionType.GiftCard
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtGiftCard)
                    Case PaymentOptionType.MasterCard
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtMasterCard)
                    Case PaymentOptionType.CreditCard, PaymentOptionType.AisleBuyer
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtOtherCreditCard)
                    Case PaymentOptionType.Visa
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtVisa)
                    ' Every local type not listed above is sent as pmtOther.
                    Case Else
                        pmtAdd.PaymentMethodType.SetValue(ENPaymentMethodType.pmtOther)
                End Select
                Dim responseSet As IMsgSetResponse = QBManger.DoRequests(msgSet)
                ' With no response list, neither counter changes and Nothing is returned.
                If responseSet.ResponseList Is Nothing = False Then
                    ' Only the first response is read, since the set holds a single add request.
                    Dim statusCode As Integer = responseSet.ResponseList.GetAt(0).StatusCode
                    If statusCode = 0 Then
                        m_SyncedItems += 1
                        Dim response As IResponse = responseSet.ResponseList.GetAt(0)
                        If response.Detail Is Nothing = False Then
                            Try
                                Dim pmtRet As IPaymentMethodRet = response.Detail
                                Return pmtRet.ListID.GetValue
                            Catch ex1 As Exception

                            End Try
                        End If
                    Else
                        SyncLog += " " + responseSet.ResponseList.GetAt(0).StatusMessage
                        m_FailedItems += 1
                    End If
                End If
            Catch ex As Exception
                SyncLog += ex.Message + " " + ex.StackTrace
                m_FailedItems += 1
            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Imports every entry of a QB list as a new local record by passing Nothing to UpdateDB.
        ''' Calling it twice therefore creates each option twice. The result is always Nothing.
        ''' </summary>
        Public Function AddDBObject(ByVal QbObject As IPaymentMethodRetList) As Object
            If QbObject Is Nothing Then
                Return Nothing
            End If
            For I As Integer = 0 To QbObject.Count - 1
                UpdateDB(QbObject.GetAt(I), Nothing)
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The order matters. CrPMTMethod must be set before QBCheckExist, because the match reads
        ''' that field. PMT is saved whether or not the QB add succeeded, and the ListID from
        ''' AddQBObject is not stored.
        ''' </summary>
        Private Sub SyncDBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal PMT As Dramelio.Payments.PaymentOption)
            CrPMTMethod = PMT
            Dim qbPMT As IPaymentMethodRet = QBCheckExist(SM)
            Dim qbExists As Boolean = IIf(qbPMT Is Nothing, False, True)
            If Not qbExists Then
                AddQBObject(PMT)
            End If
            PMT.Save()
        End Sub

        Public Sub SyncQBObject(ByVal SM As QBFC7Lib.QBSessionManager, ByVal QbSyncObject As IQBBase)
            Dim qbExists As Boolean = IIf(QbSyncObject Is Nothing, False, True)
        End Sub

        Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc

        End Sub

        ''' <summary>
        ''' Entry point for a QB sync pass, in order: unsynced local options, session, QB list,
        ''' local loop, then QB loop. The QB list is read once, so options added during the local
        ''' loop are not in QBPMTMethod when later local options are checked.
        ''' </summary>
        Public Sub SyncQB(ByVal SM As QBFC7Lib.QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB
            DBPMTMethods = PaymentOptionCollection.GetUnSynced()
            ' Must run before GetQbObjects, which sends its request through QBManger.
            QBManger = SM
            QBPMTMethod = GetQbObjects(SM)
            ' This stays 0 when the query failed, which skips the second loop and leaves only
            ' local items in the progress total.
            Dim qbCount As Integer = 0
            If QBPMTMethod Is Nothing = False Then
                qbCount = QBPMTMethod.Count
            End If
            For Each PMT As PaymentOption In DBPMTMethods
                SyncDBObject(SM, PMT)
                ' Progress reports index and total over both loops. With 3 local options and 5 QB
                ' entries, the total is 8. The local items report 0 to 2, and the QB entries
                ' report 3 to 7 through DBPMTMethods.Count + I.
                RaiseEvent SyncingItem(PMT, DBPMTMethods.IndexOf(PMT), DBPMTMethods.Count + qbCount, "Syncing Accounts")
            Next
            For I As Integer = 0 To qbCount - 1
                SyncQBObject(SM, QBPMTMethod.GetAt(I))
                RaiseEvent SyncingItem(QBPMTMethod.GetAt(I), DBPMTMethods.Count + I, DBPMTMethods.Count + qbCount, "Syncing Accounts (QB)")
            Next
        End Sub

        Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP

        End Sub

    End Class

End Namespace
