' Keeps employees in step between the application database and QuickBooks through QBFC requests.
' SyncQB is the entry point: it loads the unsynced database employees, stores the session in
' QBManger, and caches every employee QuickBooks returns in QBEmps. It then passes each database
' employee to SyncDBObject, which sets CrEmp, looks for a QuickBooks employee with the same name
' and, under DBMaster, adds a missing one through AddQBObject. Unless the sync type is DBMaster, a
' second pass hands each QuickBooks record to SyncQBObject. Progress goes out through SyncingItem,
' and outcomes go to the counters and SyncLog.
Imports Dramelio.Model
Imports Dramelio.Model.Employees
Imports QBFC7Lib
Imports Dramelio.Common.QbServices
Namespace Dramelio.QuickBooks
    Public Class EmployeeSync
        Inherits Employees.Employee
        Implements IQBSync, IQBSyncObject
        ''' <summary>
        ''' Session saved by SyncQB and read by AddQBObject and ClearErrorRecovery, which take no
        ''' session argument, so SyncQB must set it before either runs.
        ''' </summary>
        Dim QBManger As QBSessionManager
        Dim DBEmps As Employees.EmployeeCollection
        ''' <summary>
        ''' Employee list fetched once per SyncQB; Nothing when the query fails, in which case no
        ''' database employee finds a match and the QuickBooks pass is skipped.
        ''' </summary>
        Dim QBEmps As IEmployeeRetList
        ''' <summary>
        ''' SyncLog grows by concatenation; it starts as Nothing, which VB treats as an empty string
        ''' when concatenated.
        ''' </summary>
        Dim m_SyncLog As String
        Public Property SyncLog As String Implements IQBSyncObject.SyncLog
            Get
                Return m_SyncLog
            End Get
            Set(ByVal value As String)
                m_SyncLog = value
            End Set
        End Property
        ''' <summary>
        ''' Database employee currently being synced; SyncDBObject sets it just before QBCheckExist
        ''' reads its Name.
        ''' </summary>
        Private CrEmp As Employee
        ''' <summary>
        ''' Matches only against the cached QBEmps list and sends no new request, so QBEmps and
        ''' CrEmp must already be set.
        ''' </summary>
        Public Function QBCheckExist(ByVal Sm As QBSessionManager) As IEmployeeRet 

            If QBEmps Is Nothing Then Return Nothing
            ' The first exact name match wins: if the second of three cached records matches,
            ' GetAt(1) is returned and the third is never checked.
            For Index As Integer = 0 To QBEmps.Count - 1
                If CrEmp.Name = QBEmps.GetAt(Index).Name.GetValue Then
                    Return QBEmps.GetAt(Index)
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Sends one EmployeeQuery with no filters set and returns the first response's Detail only
        ''' when its status code is 0; an empty list or any other status gives Nothing.
        ''' </summary>
        Public Function GetQbObjects(ByVal Sm As QBSessionManager) As IEmployeeRetList

            Dim sReq As IMsgSetRequest = getLatestMsgSetRequest(Sm)
            ' Works on QBManger rather than Sm; in SyncQB both refer to the same session because
            ' QBManger is assigned first.
            ClearErrorRecovery()
            ' Empties the message set so it carries only this query, whatever was appended to it
            ' before.
            sReq.ClearRequests()
            Dim employeeQuery As IEmployeeQuery = sReq.AppendEmployeeQueryRq()
            Dim sResp As IMsgSetResponse = Sm.DoRequests(sReq)
            Dim rl As IResponseList = sResp.ResponseList
            If Not (rl Is Nothing) AndAlso rl.Count > 0 AndAlso rl.GetAt(0).StatusCode = 0 Then
                Dim r As IResponse = rl.GetAt(0)
                Return r.Detail
            End If
            Return Nothing
        End Function
        ''' <summary>
        ''' Copies a QuickBooks employee into a database employee and saves it. Absent fields
        ''' leave the existing database values in place; IsActive is always overwritten.
        ''' Exceptions are appended to SyncLog, and the result is always Nothing.
        ''' </summary>
        Public Function UpdateDB(ByVal QbObject As IEmployeeRet, ByVal Emp As Employee) As Object
            If QbObject Is Nothing Then Return Nothing
            Try
                If Emp Is Nothing Then Emp = New Employee
                ' Name and IsActive are read without a null check; if either is absent, the
                ' exception goes to SyncLog and Save is not reached.
                Emp.Name = QbObject.Name.GetValue
                If Not QbObject.FirstName Is Nothing Then _
    Emp.Info.FirstName = QbObject.FirstName.GetValue
                If Not QbObject.MiddleName Is Nothing Then _
        Emp.Info.MiddleName = QbObject.MiddleName.GetValue
                If Not QbObject.LastName Is Nothing Then _
                        Emp.Info.LastName = QbObject.LastName.GetValue
                If Not QbObject.Phone Is Nothing Then _
                        Emp.Info.Phone = QbObject.Phone.GetValue
                If Not QbObject.Fax Is Nothing Then _
                        Emp.Info.Fax = QbObject.Fax.GetValue
                If Not QbObject.BirthDate Is Nothing Then Emp.Info.BirthDate = QbObject.BirthDate.GetValue
                If Not QbObject.Gender Is Nothing Then Emp.Info.Gender = QbObject.Gender.GetValue
                If Not QbObject.Notes Is Nothing Then _
                        Emp.Info.Notes = QbObject.Notes.GetValue
                Emp.Active = QbObject.IsActive.GetValue
                If Not QbObject.Email Is Nothing Then _
                                       Emp.Info.Email = QbObject.Email.GetValue
                ' Save runs only when every assignment above has succeeded.
                Emp.Save()
            Catch ex As Exception
                SyncLog &= ex.Message & " " & ex.StackTrace
            End Try
            Return Nothing
        End Function
        Public Function UpdateQB(ByVal QbObject As IEmployeeRet, ByVal Emp As Employee) As Object
            If QbObject Is Nothing Or Emp Is Nothing Then Return Nothing
            Try

            Catch ex As Exception

            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Any exception is swallowed, so a missing session or a failed reset does not stop the
        ''' request that follows.
        ''' </summary>
        Private Sub ClearErrorRecovery()
            Try
                QBManger.ClearErrorRecovery()
            Catch ex As Exception

            End Try
        End Sub
        ''' <summary>
        ''' Returns True and counts a success when the first response has status 0. Returns False,
        ''' appends the status message and counts a failure on any other status. Returns Nothing on
        ''' a null employee, on a null response list, or after logging and counting an exception.
        ''' </summary>
        Public Function AddQBObject(ByVal DBEmployee As Employee) As Object
            Try
                If DBEmployee Is Nothing Then Return Nothing
                Dim sReq As IMsgSetRequest = getLatestMsgSetRequest(QBManger)
                ClearErrorRecovery()
                sReq.ClearRequests()
                Dim employeeAdd As IEmployeeAdd = sReq.AppendEmployeeAddRq()
                employeeAdd.IsActive.SetValue(True)
                ' FirstName and PrintAs both take the employee's Name, while MiddleName and
                ' LastName come from Info.
                employeeAdd.FirstName.SetValue(DBEmployee.Name)
                employeeAdd.MiddleName.SetValue(DBEmployee.Info.MiddleName)
                employeeAdd.LastName.SetValue(DBEmployee.Info.LastName)
                employeeAdd.EmployeeAddress.Addr1.SetValue(DBEmployee.Info.Addr1)
                employeeAdd.EmployeeAddress.Addr2.SetValue(DBEmployee.Info.Addr2)
                employeeAdd.EmployeeAddress.City.SetValue(DBEmployee.Info.City)
                employeeAdd.EmployeeAddress.State.SetValue(DBEmployee.Info.State)
                employeeAdd.EmployeeAddress.PostalCode.SetValue(DBEmployee.Info.ZipCode)
                employeeAdd.PrintAs.SetValue(DBEmployee.Name)
                employeeAdd.Phone.SetValue(DBEmployee.Info.Phone)
                employeeAdd.Fax.SetValue(DBEmployee.Info.Fax)
                employeeAdd.Email.SetValue(DBEmployee.Info.Email)
                ' The remaining settings are fixed defaults: regular type, hire date of today,
                ' biweekly pay period, earnings cleared, and sick and vacation hours reset each
                ' new year.
                employeeAdd.EmployeeType.SetValue(ENEmployeeType.etRegular)
                ' Female maps to gFemale; every other Gender value, including an unset one, maps
                ' to gMale.
                employeeAdd.Gender.SetValue(IIf(DBEmployee.Info.Gender = Dramelio.Common.ContactInfoGenderType.Female, ENGender.gFemale, ENGender.gMale))
                employeeAdd.HiredDate.SetValue(Today)
                employeeAdd.BirthDate.SetValue(DBEmployee.Info.BirthDate)
                ' The database ID travels in AccountNumber, so the QuickBooks record carries the
                ' key of its source row.
                employeeAdd.AccountNumber.SetValue(DBEmployee.ID)
                employeeAdd.Notes.SetValue(DBEmployee.Info.Notes)
                employeeAdd.EmployeePayrollInfo.PayPeriod.SetValue(ENPayPeriod.ppBiweekly)
                employeeAdd.EmployeePayrollInfo.OREarnings.ClearEarnings.SetValue(True)
                employeeAdd.EmployeePayrollInfo.UseTimeDataToCreatePaychecks.SetValue(ENUseTimeDataToCreatePaychecks.utdtcpNotSet)
                employeeAdd.EmployeePayrollInfo.SickHours.IsResettingHoursEachNewYear.SetValue(True)
                employeeAdd.EmployeePayrollInfo.VacationHours.IsResettingHoursEachNewYear.SetValue(True)
                employeeAdd.IncludeRetElementList.Add(DBEmployee.Name)
                Dim sResp As IMsgSetResponse = QBManger.DoRequests(sReq)
                If Not sResp.ResponseList Is Nothing Then
                    If Not sResp.ResponseList Is Nothing AndAlso sResp.ResponseList.Count > 0 AndAlso sResp.ResponseList.GetAt(0).StatusCode = 0 Then
                        m_SyncedItems += 1
                        Return True
                    End If
                    If Not sResp.ResponseList Is Nothing Then
                        ' The status message is appended with no separator, so consecutive
                        ' failures run together in the log.
                        SyncLog &= sResp.ResponseList.GetAt(0).StatusMessage
                        m_FailedItems += 1
                        Return False
                    End If
                End If
            Catch ex As Exception
                SyncLog &= ex.Message & " " & ex.StackTrace
                m_FailedItems += 1
            End Try
            Return Nothing
        End Function
        ''' <summary>
        ''' Passes Nothing as the employee, so UpdateDB creates a new database employee for every
        ''' record; nothing here checks whether one already exists.
        ''' </summary>
        Public Function AddDBObject(ByVal QbObject As IEmployeeRetList) As Object
            If QbObject Is Nothing Then Return Nothing
            For Index As Integer = 0 To QbObject.Count - 1
                UpdateDB(QbObject.GetAt(Index), Nothing)
            Next
            Return Nothing
        End Function
        Public Sub SyncMSAccounting() Implements IQBSync.SyncMSAccounting, IQBSyncObject.SyncMSAcc

        End Sub

        ''' <summary>
        ''' Only the DBMaster branch with no name match acts, by adding the employee to QuickBooks.
        ''' Whatever branch runs, Emp is saved afterwards.
        ''' </summary>
        Public Sub SyncDBObject(ByVal SM As QBSessionManager, ByVal Emp As Employee) 

            CrEmp = Emp
            Dim ExistEmp As IEmployeeRet = QBCheckExist(SM)
            Dim Exist As Boolean = IIf(ExistEmp Is Nothing, False, True)
            Dim Deleted As Boolean
            Deleted = False
            Select Case SyncType
                Case SyncType.DBMaster
                    If Not Exist Then
                        AddQBObject(Emp)
                    Else
                    End If
                Case SyncType.QBMaster
                    If Exist Then

                    Else

                    End If
                Case SyncType.DBtoQB
                    If Exist Then

                    Else

                    End If
                Case SyncType.QBtoDB
                    If Exist Then

                    Else

                    End If
            End Select
            Emp.Save()
        End Sub


        ''' <summary>
        ''' The assignment converts the argument to IEmployeeRet, and a failed conversion is
        ''' rethrown to the SyncQB loop.
        ''' </summary>
        Public Sub SyncQBObject(ByVal SM As QBSessionManager, ByVal QbEmp As IQBBase) 
            Dim Existing As Boolean
            Dim ExistEmp As IEmployeeRet
            Try

                 ExistEmp = QbEmp
            Catch ex As Exception
                Throw 
            End Try
            Existing = IIf(ExistEmp Is Nothing, False, True)
            Select Case SyncType
                Case SyncType.DBMaster
                    If Not Existing Then

                    Else

                    End If
                Case SyncType.QBMaster
                    If Existing Then

                    Else

                    End If
                Case SyncType.DBtoQB
                    If Existing Then

                    Else

                    End If
                Case SyncType.QBtoDB
                    If Existing Then

                    Else

                    End If
            End Select
        End Sub

        ''' <summary>
        ''' Progress totals count both passes. With 5 unsynced database employees and 8 QuickBooks
        ''' employees, the first pass reports indexes 0 to 4 of 13 and the second pass reports 5 to
        ''' 12 of 13. Each event fires after its item has been processed.
        ''' </summary>
        Public Sub SyncQB(ByVal SM As QBSessionManager) Implements IQBSync.SyncQB, IQBSyncObject.SyncQB
            ' The unsynced set is read once; employees saved during the pass do not change this
            ' loop.
            DBEmps = Employees.EmployeeCollection.GetUnSynced
            QBManger = SM
            QBEmps = GetQbObjects(SM)
            For Each Emp As Employee In DBEmps
                SyncDBObject(SM, Emp)
                RaiseEvent SyncingItem(Emp, DBEmps.IndexOf(Emp), DBEmps.Count + If(QBEmps Is Nothing, 0, QBEmps.Count), "Syncing Employee")
            Next
            ' DBMaster treats the database as the only source, so the QuickBooks records are not
            ' walked.
            If SyncType = SyncType.DBMaster Then Exit Sub
            If Not QBEmps Is Nothing Then

                For Index As Integer = 0 To QBEmps.Count - 1
                    SyncQBObject(SM, QBEmps.GetAt(Index))
                    RaiseEvent SyncingItem(QBEmps.GetAt(Index), DBEmps.Count + Index, DBEmps.Count + QBEmps.Count, "Syncing Employee (QB)")
                Next
            End If

        End Sub

        Public Sub SyncSAP() Implements IQBSync.SyncSAP, IQBSyncObject.SyncSAP

        End Sub

        Dim m_SyncType As SyncType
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
        ''' <summary>
        ''' Only AddQBObject changes these counters, and nothing here resets them, so they
        ''' accumulate across SyncQB calls on the same instance.
        ''' </summary>
        Dim m_SyncedItems As Integer = 0
        Dim m_FailedItems As Integer = 0
        Public Event SyncFinished As IQBSyncObject.SyncFinishedEventHandler Implements IQBSyncObject.SyncFinished
        Public Event SyncingItem As IQBSyncObject.SyncingItemEventHandler Implements IQBSyncObject.SyncingItem
        Public Event SyncStart As IQBSyncObject.SyncStartEventHandler Implements IQBSyncObject.SyncStart
    End Class
End Namespace
