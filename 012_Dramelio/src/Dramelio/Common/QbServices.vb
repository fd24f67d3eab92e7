Imports Dramelio.Data
Imports Dramelio.Data.Common
Imports QBFC7Lib

Namespace Dramelio.Common

    ''' <summary>
    ''' Shared helpers that open QuickBooks sessions, choose a request version and run list queries.
    ''' Each query method decides whether it closes the session it used, so check that before
    ''' passing one in.
    ''' </summary>
    <Serializable()> _
    Public Class QbServices
#Region "Shared Methods"
        Public Shared Function GetCompanyFilePath() As String
            Dim r As DataRow
            Dim tmpCompanyFilePath As String = ""
            Dim PrefTable As DataSet = Services.FillDataSet("Select * from Pref", False)
            ' When Pref has several rows, the last row's path is kept. With no rows the path stays
            ' empty.
            For Each r In PrefTable.Tables(0).Rows
                tmpCompanyFilePath = r("CompanyFilePath")
            Next
            Dim tmpCompanyFilePathFromQB As String
            tmpCompanyFilePathFromQB = PrefItem.getValue(PrefItem.PrefItemType.CompanyFilePath, , Services.CurrentCompanyID, tmpCompanyFilePath).Value
            ' In Visual Basic a string compared to Nothing is treated as "", so this copies the
            ' Pref table path into the preference item only when the stored item is empty and the
            ' table has a path.
            If tmpCompanyFilePathFromQB <> tmpCompanyFilePath AndAlso tmpCompanyFilePath <> "" AndAlso tmpCompanyFilePathFromQB = Nothing AndAlso tmpCompanyFilePathFromQB = "" Then
                PrefItem.saveValue(PrefItem.PrefItemType.CompanyFilePath, tmpCompanyFilePath, Services.CurrentCompanyID)
            End If
            Return tmpCompanyFilePathFromQB
        End Function
        ''' <summary>
        ''' Begins a session on whichever company file QuickBooks has open, because the file path
        ''' passed to BeginSession is "". The new manager is both assigned to Sm and returned.
        ''' </summary>
        Public Shared Function OpenQBSession(ByRef Sm As QBSessionManager) As QBSessionManager
            ' Passing blank ('" "') for FilePath like the code below returns the File path of the current Filepath of the current open QuickBooks File

            ' Set Licensing information
            ' QBSessionManager.OpenConnection2() is exclusively used by third party developers that were
            ' granted special beta access by Intuit to use in their development projects.
            ' Third parties who were given this special license WILL get a unique GUID number that was
            ' issued exclusively to their developer company and their application.  Only when you use the
            ' GUID issued to you by Intuit can your application be enabled to use this function.
            ' ALL THOSE WHO HAVE NOT BEEN PREVIOUSLY GRANTED A SPECIAL ID FROM INTUIT MUST continue to use ' the original method call for all QuickBooks SDK integrated applications, QBSessionManager.OpenConnection()
            ' Initially, calling QBSessionManager.OpenConnection2 is the same as calling QBSessionManager.OpenConnection.
            ' If you fail to use OpenConnection2 you will still be able to update any company regardless
            ' of the version of QuickBooks using QBFC.

            Sm = New QBSessionManager
            ' The connection has to be open before BeginSession can be called.
            Sm.OpenConnection("", "Dramelio")
            Dim FilePath As String

            FilePath = "D:\Dev\MyWebProjects\Ixnorel Proj\IxnorelWSite\Ixnorel thru 7.31.07.QBW"
            FilePath = "D:\Dev\Dramelio\Dramelio.POS\Dramelio Sample.QBW"

            ' Quickly BEGIN A SESSION
            Sm.BeginSession("", ENOpenMode.omDontCare)

            Return Sm
        End Function
        ''' <summary>
        ''' Same as above, but opens the named company file.
        ''' </summary>
        Public Shared Function OpenQBSession(ByRef Sm As QBSessionManager, ByVal FilePath As String) As QBSessionManager
            ' Set Licensing information
            ' QBSessionManager.OpenConnection2() is exclusively used by third party developers that were
            ' granted special beta access by Intuit to use in their development projects.
            ' Third parties who were given this special license WILL get a unique GUID number that was
            ' issued exclusively to their developer company and their application.  Only when you use the
            ' GUID issued to you by Intuit can your application be enabled to use this function.
            ' ALL THOSE WHO HAVE NOT BEEN PREVIOUSLY GRANTED A SPECIAL ID FROM INTUIT MUST continue to use ' the original method call for all QuickBooks SDK integrated applications, QBSessionManager.OpenConnection()
            ' Initially, calling QBSessionManager.OpenConnection2 is the same as calling QBSessionManager.OpenConnection.
            ' If you fail to use OpenConnection2 you will still be able to update any company regardless
            ' of the version of QuickBooks using QBFC.

            Sm = New QBSessionManager
            Sm.OpenConnection("", "Dramelio")

            ' Quickly BEGIN A SESSION
            Sm.BeginSession(FilePath, ENOpenMode.omDontCare)

            Return Sm
        End Function
        ''' <summary>
        ''' Opens its own session when none is given. Either way the session is ended and the
        ''' connection closed before returning, including one passed in by the caller.
        ''' </summary>
        Public Shared Function getCustomerMessage(Optional ByVal SM As QBSessionManager = Nothing) As ICustomerMsgRetList
            Dim ownsSession As Boolean = SM Is Nothing
            Try
            If SM Is Nothing Then
                OpenQBSession(SM)
            End If

            Dim requestMsgSet As IMsgSetRequest = getLatestMsgSetRequest(SM)
            requestMsgSet.Attributes.OnError = ENRqOnError.roeStop

            Dim CustomerMsgQuery As ICustomerMsgQuery = requestMsgSet.AppendCustomerMsgQueryRq()
            ' At most 50 customer messages come back.
            CustomerMsgQuery.ORListQuery.ListFilter.MaxReturned.SetValue(50)

            Dim responseMsgSet As IMsgSetResponse = SM.DoRequests(requestMsgSet)

            Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

            Dim CustomerMsg As ICustomerMsgRetList = response.Detail

            SM.EndSession()
            SM.CloseConnection()
            ownsSession = False

            Return CustomerMsg
            Finally
                CloseOwnedSession(SM, ownsSession)
            End Try
        End Function
        ''' <summary>
        ''' Unlike the other queries, this leaves a session passed in by the caller open; one it
        ''' opened itself is closed before returning.
        ''' </summary>
        Public Shared Function getQBTerms(Optional ByVal SM As QBSessionManager = Nothing) As IORTermsRetList
            Dim ownsSession As Boolean = SM Is Nothing
            Try
            If SM Is Nothing Then
                OpenQBSession(SM)
            End If

            Dim requestMsgSet As IMsgSetRequest = getLatestMsgSetRequest(SM)

            requestMsgSet.Attributes.OnError = ENRqOnError.roeStop

            Dim TermsQuery As ITermsQuery = requestMsgSet.AppendTermsQueryRq()
            ' Initialize the responseMsgSet object
            Dim responseMsgSet As IMsgSetResponse = SM.DoRequests(requestMsgSet)
            Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

            Dim TermsRet As IORTermsRetList = response.Detail

            Return TermsRet
            Finally
                CloseOwnedSession(SM, ownsSession)
            End Try
        End Function

        Private Shared Sub CloseOwnedSession(ByVal SM As QBSessionManager, ByVal ownsSession As Boolean)
            If ownsSession AndAlso SM IsNot Nothing Then
                Try
                    SM.EndSession()
                Catch ex As Exception
                End Try
                Try
                    SM.CloseConnection()
                Catch ex As Exception
                End Try
            End If
        End Sub

        ' We now create a function that will recieve data from QuickBooks
        Public Shared Function getQBItems() As IORItemRetList
            ' Always opens and closes its own session.
            Dim SM As QBSessionManager = Nothing
            Try
                OpenQBSession(SM)

                ' Create and initialize request
                Dim requestMsgSet As IMsgSetRequest = getLatestMsgSetRequest(SM)

                requestMsgSet.Attributes.OnError = ENRqOnError.roeStop

                ' Append item query to generic message
                Dim ItemQuery As IItemQuery = requestMsgSet.AppendItemQueryRq()

                ' Initialize the responseMsgSet object
                Dim responseMsgSet As IMsgSetResponse = SM.DoRequests(requestMsgSet)

                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

                ' Status codes 0 and 1 pass through. Any higher code is raised with QuickBooks'
                ' own message.
                If response.StatusCode > 1 Then
                    Throw New Exception(response.StatusMessage)
                End If

                Dim ItemRet As IORItemRetList = response.Detail
                Return ItemRet

            Catch ex As Exception
                Throw
            Finally
                ' Close errors are swallowed so they cannot replace an exception already on its
                ' way out.
                If SM IsNot Nothing Then
                    Try
                        SM.EndSession()
                        SM.CloseConnection()
                    Catch ex As Exception
                    End Try
                End If
            End Try
        End Function

        ''' <summary>
        ''' Ends the session and closes the connection before returning, even when the caller
        ''' supplied it.
        ''' </summary>
        Public Shared Function getQBCustomers(Optional ByVal SMang As QBSessionManager = Nothing) As ICustomerRetList

            Dim bIsQBOpen As Boolean
            Dim ownsSession As Boolean = SMang Is Nothing
            Try
            If SMang Is Nothing Then
                OpenQBSession(SMang)
            End If
            Dim CompanyFile As String = GetQuickBooksVersion(SMang)

            bIsQBOpen = True
            ' Create and initialize customer request
            Dim requestMsgSet As IMsgSetRequest = getLatestMsgSetRequest(SMang)
            requestMsgSet.Attributes.OnError = ENRqOnError.roeStop

            ' Append customer query to generic message
            Dim CustomerQuery As ICustomerQuery = requestMsgSet.AppendCustomerQueryRq()

            Dim strRequestID As String = System.Guid.NewGuid.ToString
            ' Month and day are both 01, so parsing this date string gives the same date in any
            ' culture.
            CustomerQuery.ORCustomerListQuery.CustomerListFilter.FromModifiedDate.SetValue(CDate("01/01/1980"), True)

            CustomerQuery.ORCustomerListQuery.CustomerListFilter.ToModifiedDate.SetValue(Now, False)

            'Initialize the responseMsgSet object
            Dim responseMsgSet As IMsgSetResponse = SMang.DoRequests(requestMsgSet)

            Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)

            Dim CustomerRet As ICustomerRetList = response.Detail

            SMang.EndSession()
            bIsQBOpen = False
            SMang.CloseConnection()
            ownsSession = False

            Return CustomerRet
            Finally
                CloseOwnedSession(SMang, ownsSession)
            End Try
        End Function
        ''' <summary>
        ''' Picks the highest request version the host supports, capped at 7.0 because the library
        ''' is QBFC7. For example, a host listing 2.0, 6.0 and 7.0 gives 7.0, 5.5 gives 5.0, and 1.1
        ''' gives 1.1.
        ''' </summary>
        Public Shared Function getLatestMsgSetRequest(ByVal sessionManager As QBSessionManager) As IMsgSetRequest
            ' The version comes back as a String and is converted back to Decimal here, both times
            ' in the current culture.
            Dim QBVersion As Decimal = GetQuickBooksVersion(sessionManager)
            Dim majorVersion As Integer = 0
            Dim minorVersion As Integer = 0

            If System.Convert.ToDouble(QBVersion) >= 7 Then
                majorVersion = 7
                minorVersion = 0
            ElseIf System.Convert.ToDouble(QBVersion) >= 6 Then
                majorVersion = 6
                minorVersion = 0
            ElseIf System.Convert.ToDouble(QBVersion) >= 5 Then
                majorVersion = 5
                minorVersion = 0
            ElseIf System.Convert.ToDouble(QBVersion) >= 4 Then
                majorVersion = 4
                minorVersion = 0
            ElseIf System.Convert.ToDouble(QBVersion) >= 3 Then
                majorVersion = 3
                minorVersion = 0
            ElseIf System.Convert.ToDouble(QBVersion) >= 2 Then
                majorVersion = 2
                minorVersion = 0
            ElseIf System.Convert.ToDouble(QBVersion) >= 1.1 Then
                majorVersion = 1
                minorVersion = 1
            Else
                majorVersion = 1
                minorVersion = 0
                ' Versions below 1.1 never get a request set built.
                Throw New Exception("It seems that you are running QuickBooks 2002 Release 1. We strongly recommend that you use QuickBooks' online update feature to obtain the latest fixes and enhancements")
            End If


            ' All requests are built for the US edition.
            Dim requestMsgSet As IMsgSetRequest = sessionManager.CreateMsgSetRequest("US", majorVersion, minorVersion)
            Return requestMsgSet
        End Function
        ''' <summary>
        ''' Returns the highest qbXML version listed by the host, as a string.
        ''' </summary>
        Public Shared Function GetQuickBooksVersion(ByVal Sm As QBSessionManager) As [String]
            ' please see sample "Getting Host and Company Information" on how to do this using OOP
            ' instead of this quickie method
            Dim returnFloat As Decimal
            ' Version 1.0 is used because the host's supported versions are not known yet.
            Dim requestMsgSet As IMsgSetRequest = Sm.CreateMsgSetRequest("US", 1, 0)
            Dim iver As Integer
            Try
                requestMsgSet.AppendHostQueryRq()

                Try
                    ' A failure here is only written to the console and does not stop the host
                    ' query.
                    Sm.ClearErrorRecovery()
                Catch ex As Exception
                    Console.WriteLine(ex.Message & " " & ex.StackTrace)
                End Try
                Dim responseMsgSet As IMsgSetResponse = Sm.DoRequests(requestMsgSet)
                Dim response As IResponse = responseMsgSet.ResponseList.GetAt(0)
                Dim hostRet As IHostRet = response.Detail

                ' go through supported versions and get the highest one
                Dim verList As IBSTRList = hostRet.SupportedQBXMLVersionList

                For iver = 0 To verList.Count - 1
                    Dim aVer As String = verList.GetAt(iver)
                    ' Val reads only the leading number and always uses "." as the decimal point,
                    ' so "7.0" gives 7 and a non-numeric entry gives 0.
                    Dim aVerFloat As Decimal = Val(aVer)
                    If aVerFloat > returnFloat Then
                        returnFloat = aVerFloat
                    End If
                Next
            Catch ex As Exception
                Throw
            End Try

            ' An empty version list returns 0, which makes getLatestMsgSetRequest throw.
            Return returnFloat
        End Function
#End Region
    End Class

End Namespace
