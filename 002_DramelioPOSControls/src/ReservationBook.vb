' Shows the reservations for the date in txtDate as a flow of tip controls, and lets the user add,
' print or reload them. LoadReservations queues AsyncLoadReservation on the thread pool. That
' method re-posts itself to the UI thread, then reads the entries and builds one ReservatinoTip
' per entry. LastDate holds the date last fully shown, so the same date is not reloaded, and
' waitLoading blocks new loads while one runs. Reload clears LastDate to force a load, and it runs
' when the editor opened from here closes.
Imports Dramelio.API.QB
Imports Dramelio.Order
Imports Dramelio.Common
Imports Dramelio.POS.UI.Forms

Public Class ReservationBook : Inherits POSBaseControl

    Dim reservations As ReservationEntries
    Dim LastDate As Date
    ''' <summary>
    ''' Starts True so the ValueChanged raised by setting txtDate in the constructor does not start
    ''' a load. The constructor clears it afterwards.
    ''' </summary>
    Dim waitLoading As Boolean = True
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        btnClose.Image = My.Resources.Close_32
        btnNewReservation.Image = My.Resources.Add

        txtDate.Value = Now()

        Me.ShowSaveNew = False
        Me.ShowSaveClose = False

        waitLoading = False

    End Sub

    Dim ResEntry As ReservationFull
    Delegate Sub addCtlDelegate(ByVal ctl As Control)
    Private Sub AddControl(ByVal ctl As Control)
        flow.AddControl(ctl)
    End Sub
    Private Sub AsyncLoadReservation()
        ' Compares against the last date that finished loading, so picking the same date again
        ' does nothing.
        If LastDate = txtDate.Value Then Exit Sub 'No Changes in Date

        Dim currentDate As Date = txtDate.Value
        Try
            waitLoading = True
            ' When called from the pool thread, this posts the same method to the UI thread and
            ' returns. The posted call passes these checks and does the work there.
            If flow.InvokeRequired Then
                flow.BeginInvoke(New CommonDelegate(AddressOf AsyncLoadReservation))
                Exit Sub 'Will be called again in invoked thread

            End If
            If flow.innerddTbl.ControlsPanel.InvokeRequired Then
                flow.innerddTbl.ControlsPanel.BeginInvoke(New CommonDelegate(AddressOf AsyncLoadReservation))
                Exit Sub
            End If
            If Me.InvokeRequired Then
                Me.BeginInvoke(New CommonDelegate(AddressOf AsyncLoadReservation))
                Exit Sub 'Will be called again in invoked thread
            End If
            Me.Refresh()
            Try

                reservations = New ReservationEntries
                reservations.GetTodayReservation(currentDate)
                SuspendLayout()
                flow.SuspendLayout()
                flow.iControls.Clear()
                For Each ent In reservations
                    Dim rc As New ReservatinoTip
                    rc.Entry = ent
                    rc.ParentBook = Me
                    ' Leaving here skips setting LastDate, so the earlier date stays recorded. The
                    ' Finally blocks still resume layout and clear waitLoading.
                    If currentDate <> txtDate.Value Then Exit Sub 'Data changed while loading, abort
                    Dim addCtlD As New addCtlDelegate(AddressOf AddControl)
                    flow.Invoke(addCtlD, New Object() {rc})
                Next
                LastDate = txtDate.Value
            Catch ex As Exception
                GAMsgBox.ShowMsgbox(ex)
            Finally
                ResumeLayout()
                flow.ResumeLayout()
                flow.Refresh()
            End Try
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        Finally
            ' Runs on every exit, including the early hand-off exits above.
            waitLoading = False
        End Try

    End Sub
    Friend Sub LoadReservations()
        If waitLoading Then Exit Sub

        System.Threading.ThreadPool.QueueUserWorkItem(AddressOf AsyncLoadReservation)
    End Sub
    Private Sub ReservationBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadReservations()
    End Sub
    Private Sub btnNewReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewReservation.Click
        Dim resE As New ReservationFull
        Try
            Using frm As New frmDelveryBase
            frm.IsReservation = True
            frm.KPPhone.UseLabels = True
            If frm.ShowDialog = MsgBoxResult.Ok Then
                ' One editor is reused while it stays open. The FormClosed handler is attached
                ' only when a new editor is created, so each close triggers one Reload.
                If ResEntry Is Nothing OrElse ResEntry.IsDisposed Then
                    ResEntry = New ReservationFull
                    AddHandler ResEntry.FormClosed, AddressOf Reload
                End If
                ResEntry.Entry = New ReservationEntry
                ResEntry.Entry.PplCount = 1
                ResEntry.Entry.ClientID = frm.ClientID
                ' The typed phone number is copied only when no existing client was chosen, that
                ' is when ClientID is 0.
                If frm.ClientID = 0 Then ResEntry.Entry.Phone = frm.PhoneNumber Else ResEntry.Entry = ResEntry.Entry
                ResEntry.txtDate.Value = txtDate.Value
                ResEntry.Entry.ReservationTime = txtDate.Value
                ResEntry.ShowInMDIMaster(True)
            End If
            End Using

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

#Region " Refresh"
    Friend Function Reload()
        ' MinValue will not match the picked date, so the unchanged-date check in
        ' AsyncLoadReservation lets the load through.
        LastDate = DateTime.MinValue
        LoadReservations()
    End Function
#End Region

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        POSForms.GoBackToHome()
    End Sub

    Private Sub txtDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDate.ValueChanged
        LoadReservations()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' reservations is Nothing until a load has run.
        POSPrinter.PrintReservation(thisMachineSettings.RecieptStation, reservations)
    End Sub

End Class
