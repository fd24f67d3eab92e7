Imports Dramelio.Common
Namespace Dramelio.Financial
''' <summary>
''' Imports payment terms and customer messages from the accounting file as local terms, skipping
''' any that already exist.
''' </summary>
Public Class TermSync
    Inherits Term


    Public Shared Sub SyncQB(ByVal Sm As QBFC7Lib.QBSessionManager)
        Try
            Try
                ' Errors from clearing recovery are ignored so that the query still runs.
                Sm.ClearErrorRecovery()
            Catch ex As Exception

            End Try
            Dim MsgSet As QBFC7Lib.IMsgSetRequest = QbServices.getLatestMsgSetRequest(Sm)
            MsgSet.ClearRequests()
            MsgSet.Attributes.OnError = QBFC7Lib.ENRqOnError.roeContinue
            Dim Request As QBFC7Lib.ITermsQuery = MsgSet.AppendTermsQueryRq
            Try
                Sm.ClearErrorRecovery()
            Catch ex As Exception

            End Try
            Dim Response As QBFC7Lib.IMsgSetResponse = Sm.DoRequests(MsgSet)

            Dim Tr As QBFC7Lib.IResponse = Response.ResponseList.GetAt(0)

            ' The single query's response holds the term list; date-driven and standard terms
            ' arrive as separate variants.
            Dim Trl As QBFC7Lib.IORTermsRetList = Tr.Detail
            Dim I As Integer
            For I = 0 To Trl.Count - 1
                Dim r As QBFC7Lib.IORTermsRet = Trl.GetAt(I)
                Dim T As New Term

                Select Case r.ortype
                    Case QBFC7Lib.ENORTermsRet.ortrDateDrivenTermsRet
                        ' Existence is checked by name and type, so one name can exist once per
                        ' term type.
                        If IsExist(r.DateDrivenTermsRet.Name.GetValue, TermType.Based_DueDate) Then
                            Continue For
                        End If
                        T.Name = r.DateDrivenTermsRet.Name.GetValue
                        T.TermType = TermType.Based_DueDate

                    Case QBFC7Lib.ENORTermsRet.ortrStandardTermsRet
                        If IsExist(r.StandardTermsRet.Name.GetValue, TermType.Based_Days) Then
                            Continue For
                        End If
                        T.Name = r.StandardTermsRet.Name.GetValue
                        T.TermType = TermType.Based_Days

                End Select


                T.SyncDate = Microsoft.VisualBasic.Today
                ' Only index 0 can become default. If that term already exists and is skipped, no
                ' term from this list is marked default.
                If I = 0 Then
                    T.IsDefault = True
                End If
                T.Save()

            Next I

            Try
                Sm.ClearErrorRecovery()
            Catch ex As Exception

            End Try
            MsgSet.ClearRequests()
            ' Customer messages are fetched through QbServices rather than the MsgSet built here.
            Dim cml As QBFC7Lib.ICustomerMsgRetList = Dramelio.Common.QbServices.getCustomerMessage(Nothing)

            Dim cr As QBFC7Lib.ICustomerMsgRet
            For I = 0 To cml.Count - 1
                cr = cml.GetAt(I)
                ' Customer messages are stored as expression-based terms, so they never match the
                ' day- or due-date-based terms saved above.
                If Not IsExist(cr.Name.GetValue, TermType.Based_Expression) Then
                    Dim T As New Term
                    T.Name = cr.Name.GetValue
                    T.TermType = TermType.Based_Expression
                    If I = 0 Then
                        T.IsDefault = True

                    End If
                    T.SyncDate = Microsoft.VisualBasic.Today
                    T.Save()
                End If

            Next
        Catch ex As Exception
            ' Rethrowing with Throw keeps the original stack trace for the caller.
            Throw
        End Try

    End Sub

End Class
End Namespace
