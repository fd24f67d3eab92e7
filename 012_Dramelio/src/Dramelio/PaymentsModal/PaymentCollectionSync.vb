Imports Dramelio.Payments
Imports QBFC7Lib
Imports Dramelio.QuickBooks
Imports Dramelio.Order
Namespace Dramelio.PaymentsModal
''' <summary>
''' Sends each payment in a case payment collection to QuickBooks.
''' </summary>
Public Class PaymentCollectionSync
    Inherits CasePaymentCollection

    ''' <summary>
    ''' Exceptions are swallowed so recovery clearing never interrupts a sync.
    ''' </summary>
    Private Sub ClearErrorRecovery(Sm As QBSessionManager)
        Try
            Sm.ClearErrorRecovery()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New(Parent As JobCase)
        MyBase.New(Parent)
    End Sub

    ''' <summary>
    ''' Each payment is loaded by its CasePaymentID and sent over the same session. Each payment's
    ''' log is appended to the collection's SyncLog.
    ''' </summary>
    Public Shared Sub SyncQB(Pmt As CasePaymentCollection, SM As QBSessionManager)
        Try
            For Each item As Dramelio.Payments.CasePayment In Pmt
                ' Catching per payment lets the loop go on past a failure. A payment that throws
                ' adds its error message to the collection log.
                Try
                    Dim pay As New PaymentSync(item.CasePaymentID)
                    pay.SyncQB(SM)
                    Pmt.SyncLog = Pmt.SyncLog & pay.SyncLog
                Catch ex As Exception
                    Pmt.SyncLog = Pmt.SyncLog & "Payment " & item.CasePaymentID & " failed to sync: " & ex.Message & vbCrLf
                End Try
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
End Namespace
