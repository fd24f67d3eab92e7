' Runs QuickBooks synchronisation jobs on a background thread and shows their progress in a shared
' progress window. Each public Start method returns with a message while the shared Busy flag is
' set; otherwise it calls Aborting, sets Busy and starts a worker thread from
' Services.GetNewThread. The workers load the objects to sync, subscribe Qb_ItemSync to their
' SyncingItem event and create the progress form, which Qb_ItemSync then updates for each item.
' Each worker clears Busy and disposes the form in its Finally block, so a later Start can run.
Imports Dramelio.Common
Imports System.Threading
Imports Dramelio.Catalog
Imports Dramelio.LineItemsModal
Imports Dramelio.Logging
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Commerce.Invoicing
Imports QBFC7Lib
Imports Dramelio.Clients
Imports Dramelio.QuickBooks
Imports IQBSyncObject = Dramelio.QuickBooks.IQBSyncObject
Imports Dramelio.Invoices
Imports Dramelio.Controls
Public Class QbSyncHandler

    Shared mProgForm As frmProgress
    Public Shared SyncThread As Threading.Thread
    ''' <summary>
    ''' Set just before a worker starts and cleared by Aborting and by each worker's Finally; while
    ''' it is True, every Start method shows a message and returns.
    ''' </summary>
    Private Shared Busy As Boolean = False
    ''' <summary>
    ''' Shared by the workers and Qb_ItemSync; Qb_ItemSync recreates it when it is Nothing or
    ''' already disposed.
    ''' </summary>
    Private Shared prog As frmProgress

    ''' <summary>
    ''' Second line of the progress label when an event passes empty text; each worker sets it
    ''' before its sync step.
    ''' </summary>
    Shared BaseString As String

    Public Shared Sub StartSyncItems()
        If Busy Then
            GAMsgBox.ShowMsgbox("There is another sync in progress , please wait till it finish", MsgBoxStyle.Critical)
            Return
        End If
        Try
            ' The last run's progress window goes before the next run starts.
            Aborting()
            SyncThread = Services.GetNewThread(AddressOf SyncingItems)
            Busy = True
            SyncThread.Start()

        Catch ex As Exception
            ' If creating or starting the thread fails, Aborting resets Busy so a later Start is
            ' not blocked.
            Aborting()
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Clears Busy, and aborts SyncThread only when the previous progress window still exists and
    ''' is not disposed; any exception here is swallowed, so the calling Start method goes on.
    ''' </summary>
    Private Shared Sub Aborting()
        Try
            Busy = False
            If prog IsNot Nothing AndAlso Not prog.IsDisposed Then
                prog.Dispose()
                If SyncThread IsNot Nothing Then
                    SyncThread.Abort()
                End If
            End If
        Catch ex As Exception

        End Try
        
    End Sub

    Public Shared Sub StartSyncClients()
        If Busy Then
            GAMsgBox.ShowMsgbox("There is another sync in progress , please wait till it finish", MsgBoxStyle.Critical)
            Return
        End If

        Try
            ' The last run's progress window goes before the next run starts.
            Aborting()
            SyncThread = Services.GetNewThread(AddressOf SyncingClients)
            Busy = True
            SyncThread.Start()

        Catch ex As Exception
            Aborting()
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Shared Sub StartSyncQBInvoices()
        If Busy Then
            GAMsgBox.ShowMsgbox("There is another sync in progress , please wait till it finish", MsgBoxStyle.Critical)
            Return
        End If

        Try
            ' The last run's progress window goes before the next run starts.
            Aborting()
            SyncThread = Services.GetNewThread(AddressOf SyncingQBs)
            Busy = True
            SyncThread.Start()

        Catch ex As Exception
            Aborting()
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub


    ''' <summary>
    ''' Runs a bidirectional pass over items, then the SyncManager steps, then unsynced invoices;
    ''' the progress maximum comes from Items.Count only.
    ''' </summary>
    Private Shared Sub SyncingItems()
        Try

            Dim QBs As InvoicesQB
            Dim Items As New ItemsQB
            Items.Load()
            AddHandler Items.SyncingItem, AddressOf Qb_ItemSync
            BaseString = "Syncing Items "
            prog = New frmProgress
            prog.ProgressBar1.Maximum = Items.Count
            prog.lblMainEmployee.Text = "Syncing Items  1/" & Items.Count
            prog.Show()
            Items.SyncType = SyncType.Bidirectional
            ' A step that fails is logged, and the later steps are still sent.
            Try
                Items.SyncQB()
            Catch ex As Exception
                LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Eror)
            End Try

            ' Each object added here is handed to one SyncManager, whose per-item progress goes
            ' through the same Qb_ItemSync handler.
            Dim SManager As New SyncManager
            SManager.SyncType = SyncType.Bidirectional
            SManager.Add(New PaymentMethodSync)
            SManager.Add(New EmployeeSync())
            SManager.Add(New VendorSync())
            SManager.Add(New AccountSync())
            SManager.Add(New ClientSync())
            SManager.Add(New VendorBillsSync())
            SManager.Add(New CheckSync())
            AddHandler SManager.SyncingItem, AddressOf Qb_ItemSync
            Try
                SManager.StartSync()
            Catch ex As Exception
                LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Eror)
            End Try

            ' The invoice step has no inner Try, so an exception here goes to the outer Catch and
            ' is only logged.
            QBs = New InvoicesQB(Nothing)
            QBs.LoadUneSyncedInvoices()
            AddHandler QBs.SyncingItem, AddressOf Qb_ItemSync
            BaseString = "Syncing Invoices "
            QBs.SyncQB("1/1/1000", "1/1/1000")
            ' Invoices QuickBooks refused are mailed to the administrators.
            If QBs.CasesFailCount > 0 Then QBs.SendAdminMail()
            Return

        Catch ex As Exception
            LogItems.Add(ex.Message & " " & ex.StackTrace, ActionType.Eror)
        Finally
            Busy = False
            ' The progress window belongs to this thread and goes when the sync ends.
            If prog IsNot Nothing Then prog.Dispose()
           
        End Try
    End Sub

    ''' <summary>
    ''' Imports clients only; unlike SyncingItems, an error is shown to the user through GAMsgBox
    ''' instead of being logged.
    ''' </summary>
    Private Shared Sub SyncingClients()
        Try
            Dim Clients As New ClientSync()
            AddHandler Clients.SyncingItem, AddressOf Qb_ItemSync
            BaseString = "Syncing Clients "
            prog = New frmProgress
            prog.ProgressBar1.Maximum = Clients.Count
            prog.lblMainEmployee.Text = "Syncing Clients  1/" & Clients.Count
            prog.Show()
            Clients.SyncType = SyncType.Import
            Clients.SyncQB()
            Return

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            Busy = False
            If prog IsNot Nothing Then prog.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs only the invoice step of SyncingItems, with the progress maximum taken from Qbs.Count
    ''' after the unsynced invoices are loaded.
    ''' </summary>
    Private Shared Sub SyncingQBs()
        Try

            Dim Qbs As New InvoicesQB(Nothing)
            Qbs.LoadUneSyncedInvoices()
            AddHandler Qbs.SyncingItem, AddressOf Qb_ItemSync
            BaseString = "Syncing Invoices "
            prog = New frmProgress
            prog.ProgressBar1.Maximum = Qbs.Count
            prog.lblMainEmployee.Text = "Syncing Invoices  1/" & Qbs.Count
            prog.Show()
            Qbs.SyncQB("1/1/1000", "1/1/1000")
            If Qbs.CasesFailCount > 0 Then Qbs.SendAdminMail()
            Return

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            Busy = False
            If prog IsNot Nothing Then prog.Dispose()
        End Try
    End Sub
   
    ''' <summary>
    ''' Handles each SyncingItem event. For example, ItemIndex 3 and ItemCount 12 give 3 / 12 * 100
    ''' = 25, shown as "25 %  3/12". With ItemCount 0 the division gives infinity or NaN, CInt
    ''' throws, the exception is swallowed, and Per stays 0.
    ''' </summary>
    Private Shared Sub Qb_ItemSync(ByVal Sender As Object, ByVal ItemIndex As Integer, ByVal ItemCount As Integer, ByVal text As String)
        Dim Per As Integer
        Try
            Per = CInt(ItemIndex / ItemCount * 100)
            ' Processes pending window messages on the calling thread, the worker thread on which
            ' the progress form was created.
            Application.DoEvents()
        Catch ex As Exception

        End Try

        If prog Is Nothing Then
            prog = New frmProgress
        ElseIf prog.IsDisposed Then
            prog = New frmProgress
        End If
        If Not prog.Visible Then
            prog.Show()
        End If
        ' Moves the window to the bottom-right corner of the working area on every update.
        prog.Left = My.Computer.Screen.WorkingArea.Width - prog.Width
        prog.Top = My.Computer.Screen.WorkingArea.Height - prog.Height
        ' An empty text from the sender falls back to the label the current worker set in
        ' BaseString.
        If text = "" Then
            text = BaseString
        End If
        prog.lblMainEmployee.Text = Per & " %  " & ItemIndex & "/" & ItemCount
        prog.lblMainEmployee.Text &= ControlChars.NewLine & text
    End Sub
    

End Class
