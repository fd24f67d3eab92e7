' Runs a QuickBooks synchronisation over sync objects added beforehand. StartSync opens one
' session, pushes the manager's SyncType into each object, routes the object's progress events
' through this manager's events, calls SyncQB in insertion order and gathers each object's log
' into SyncLog. The session is ended and the connection closed whether or not a sync fails.
Imports QBFC7Lib
Imports Dramelio.Common

Namespace Dramelio.QuickBooks
    Public Class SyncManager


#Region "Members and Constructors"
        ''' <summary>
        ''' Objects stay in the list after StartSync, so a second call syncs them all again.
        ''' </summary>
        Private m_ListOfObjects As New Dramelio.Common.GList(Of IQBSyncObject)
        ''' <summary>
        ''' Appended to on every StartSync and never cleared, so logs from repeated runs accumulate.
        ''' </summary>
        Private m_Log As String
        Private m_SyncType As SyncType

        ''' <summary>
        ''' AR & Inventory Accounts must be set before ANything.
        ''' </summary>
        Public Sub Add(ByVal Item As IQBSyncObject)
            m_ListOfObjects.Add(Item)
        End Sub

        Public ReadOnly Property SyncLog() As String
            Get
                Return m_Log
            End Get
        End Property

        Public Property SyncType() As SyncType
            Get
                Return m_SyncType
            End Get
            Set(ByVal value As SyncType)
                m_SyncType = value
            End Set
        End Property

#End Region

        Public Sub StartSync()

            Dim sessionManager As New QBFC7Lib.QBSessionManager
            'Connect to QuickBooks and begin a session
            Try

                QbServices.OpenQBSession(sessionManager)

                For Each item As IQBSyncObject In m_ListOfObjects

                    item.SyncType = Me.SyncType
                    ' Clearing the item's log first keeps an earlier run's text from being
                    ' appended twice.
                    item.SyncLog = ""

                    ' Removing before adding leaves one subscription per event when StartSync runs
                    ' again on the same items.
                    RemoveHandler item.SyncStart, AddressOf RaiseSyncStart
                    RemoveHandler item.SyncFinished, AddressOf RaiseSyncFinished
                    RemoveHandler item.SyncingItem, AddressOf RaiseSyncingItem
                    AddHandler item.SyncStart, AddressOf RaiseSyncStart
                    AddHandler item.SyncFinished, AddressOf RaiseSyncFinished
                    AddHandler item.SyncingItem, AddressOf RaiseSyncingItem

                    item.SyncQB(sessionManager)

                    m_Log += item.SyncLog

                    item = Nothing
                Next


            Catch ex As Exception

                ' The failing item's own log is not appended, since the loop exits before reaching
                ' it; only the exception message and stack trace are.
                m_Log &= ex.Message & " " & ex.StackTrace

                Throw
            Finally
                ' Each cleanup call is wrapped separately so a failed EndSession still lets
                ' CloseConnection run.
                Try
                    sessionManager.EndSession()
                Catch
                End Try
                Try
                    sessionManager.CloseConnection()
                Catch
                End Try
            End Try

        End Sub


#Region "Events"
        Public Event SyncFinished(ByVal sender As Object)
        Public Event SyncingItem(ByVal sender As Object, ByVal ItemIndex As Integer, ByVal ItemsCount As Integer, ByVal text As String)
        Public Event SyncStart(ByVal sender As Object, ByVal ItemsCount As Integer)

        ''' <summary>
        ''' These handlers pass the item's sender on to subscribers rather than this manager.
        ''' </summary>
        Public Sub RaiseSyncStart(ByVal sender As Object, ByVal ItemsCount As Integer)
            RaiseEvent SyncStart(sender, ItemsCount)
        End Sub

        Public Sub RaiseSyncingItem(ByVal sender As Object, ByVal ItemIndex As Integer, ByVal ItemsCount As Integer, ByVal text As String)
            RaiseEvent SyncingItem(sender, ItemIndex, ItemsCount, text)
        End Sub

        Public Sub RaiseSyncFinished(ByVal sender As Object)

            RaiseEvent SyncFinished(sender)
        End Sub

#End Region



    End Class
End Namespace
