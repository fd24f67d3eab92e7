' Edits one reservation entry in a form control. Assigning Entry binds it to ReservationBS and
' shows its time as 12-hour text plus an AM or PM choice. SaveClose reverses that conversion,
' writes the date, hour and party size back, and saves. DeleteItem deletes the entry and disposes
' the parent form. Errors in either handler are shown through GAMsgBox.
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.Order
Imports Dramelio.POS.UI.Forms

Public Class ReservationItemBLK
    Private m_Entry As Dramelio.Order.ReservationEntry
    Public Property Entry() As Dramelio.Order.ReservationEntry
        Get
            Return m_Entry
        End Get
        Set(ByVal value As Dramelio.Order.ReservationEntry)
            m_Entry = value
            ' Assigning Nothing stores it but leaves the binding and controls as they were.
            If (Not value Is Nothing) Then
                Me.ReservationBS.DataSource = value

                Dim Hour As Integer = value.ReservationTime.Hour
                Dim Minute As Integer = value.ReservationTime.Minute

                If (Hour >= 12) Then
                    Me.rdPM.Checked = True
                Else
                    Me.rdAM.Checked = True
                End If

                ' Hour 12 is kept, so 12:05 shows "12:05" with PM; 15:30 becomes "03:30" with PM,
                ' and 00:10 stays "00:10" with AM.
                If (Hour > 12) Then Hour -= 12

                Dim Time As String = Hour.ToString("00") & ":" & Minute.ToString("00")
                Me.cntTime.Value = Time
            End If
        End Set
    End Property

    Public Sub New()

        MyBase.New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Entry = New Dramelio.Order.ReservationEntry()
        ShowDelete = True
    End Sub

    Private Sub ReservationItemBLK_DeleteItem(ByVal sender As System.Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            Me.Entry.Delete()
            ' The form is disposed only after Delete succeeds; an exception skips this and leaves
            ' it open.
            Me.ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub ReservationItemBLK_SaveClose(ByVal sender As System.Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try

            Me.Entry.ReservationTime = txtDate.Value

            ' Val reads the leading digits and stops at the colon, so "03:30" gives 3.
            Dim Hour As Integer = CInt(Val(cntTime.Value))
            Dim i As Integer = cntTime.Value.IndexOf(":")
            Dim Minute As Integer = CInt(Val(Me.cntTime.Value.Substring(i + 1)))

            ' PM adds 12 only below noon: "03:30" PM is stored as "15:30", while "12:15" PM keeps
            ' 12.
            If (rdPM.Checked AndAlso Hour < 12) Then
                Hour += 12
            End If

            Dim Time = Hour.ToString("00") & ":" & Minute.ToString("00")


            Me.Entry.Hour = Time
            Me.Entry.PplCount = CInt(Val(Me.cntPPL.Value))
            Me.Entry.Save()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            ' Setting Cancel tells the raiser that the save failed.
            Cancel = True
        End Try
    End Sub

    Private Sub rdAM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdAM.CheckedChanged

    End Sub

    Private Sub rdPM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPM.CheckedChanged

    End Sub
End Class
