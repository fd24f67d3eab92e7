' Lets the user edit a single reservation entry: its date, a 12-hour time with an AM/PM choice, a
' party size and a contact name. Assigning Entry binds the entry to the form and splits its time
' into the time box and the AM/PM buttons. Saving reverses that split into a 24-hour "HH:mm"
' string and then calls Entry.Save. Deleting removes the entry and closes the form. On close, any
' linked Tip that is still alive is reloaded.
Imports Dramelio.Data

Public Class ReservationFull
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    Private Sub DelieryBlk_CacnelChanges(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.CacnelChanges
        Me.CloseMyForm(System.Windows.Forms.DialogResult.Cancel)
    End Sub

    Private Sub DelieryBlk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
       
    End Sub

    ''' <summary>
    ''' Any exception is shown to the user and the form stays open; Cancel is left unchanged.
    ''' </summary>
    Private Sub ReservationItemBLK_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try


            Entry.Delete()
            CloseMyForm(System.Windows.Forms.DialogResult.Cancel)


        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

        End Try
    End Sub
    ''' <summary>
    ''' Only the name is checked; the exception goes to SaveClose's Catch, which reports it and sets
    ''' Cancel.
    ''' </summary>
    Private Sub Validating()
        If TextBox1.Text = "" Then
            Throw New Exception("Name field must be filled")
        End If

    End Sub
    Private Sub ReservationItemBLK_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            ' Validation runs first, so nothing is written to Entry when the name is empty.
            Validating()

            Entry.ReservationTime = txtDate.Value

            ' Val reads only the leading digits, so "07:30" gives 7 hours, and the text after the
            ' colon gives 30 minutes.
            Dim hrs As Integer = Val(cntTime.Value)
            Dim min As Integer
            Dim ind As Integer = cntTime.Value.IndexOf(":")
            min = Val(cntTime.Value.Substring(ind + 1))

            ' 12 counts as 0, then PM adds 12, so "07:30" with PM is stored as "19:30" and "12:15"
            ' with PM as "12:15".
            hrs = hrs Mod 12
            If rdPM.Checked Then
                hrs += 12
            End If

            Dim hrStr As String = hrs.ToString("00") + ":" + min.ToString("00")

            Entry.Hour = hrStr
            Entry.PplCount = Val(cntPPL.Value)
            Entry.ContactInfo.FullName = TextBox1.Text

            Entry.Save()







        Catch ex As Exception

            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)

            ' Passes the failure back through the ByRef Cancel to whatever raised SaveClose.
            Cancel = True

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ContactInfoItemBindingSource.DataSource = New Dramelio.Common.AddressBook
        ' Goes through the Entry property, so both binding sources and the time controls are
        ' filled; this replaces the AddressBook assigned just above.
        Entry = New Dramelio.Order.ReservationEntry
        Me.ShowDelete = True
        ' Set before the host window copies the buttons' visibility (it is shown before Load).
        Me.ShowSaveNew = False
        ExcludeFromList = True


    End Sub

    Private m_Entry As Dramelio.Order.ReservationEntry
    Public Property Entry() As Dramelio.Order.ReservationEntry
        Get
            Return m_Entry
        End Get
        Set(ByVal value As Dramelio.Order.ReservationEntry)
            ' Nothing is stored as well, but the bindings and controls then keep their previous
            ' values.
            m_Entry = value
            If Not value Is Nothing Then

                ReservationBS.DataSource = value
                ContactInfoItemBindingSource.DataSource = value.ContactInfo


                ' The displayed time is read from ReservationTime, not from the Hour string that
                ' saving writes.
                Dim d As Date = value.ReservationTime
                Dim hour As Integer = d.Hour
                Dim min As Integer = d.Minute

                ' Hours 12 to 23 select PM and 13 to 23 show minus 12, so 19:30 appears as "07:30"
                ' PM and 12:15 as "12:15" PM; hours 0 to 11 stay as they are under AM.
                If hour >= 12 Then
                    rdPM.Checked = True
                Else
                    rdAM.Checked = True
                End If

                If hour > 12 Then
                    hour -= 12
                End If

                Dim hrStr As String = hour.ToString("00") + ":" + min.ToString("00")

                cntTime.Value = hrStr
            End If
        End Set
    End Property

    Public Tip As ReservatinoTip
    ''' <summary>
    ''' Reloads Tip only when it has been assigned and is not disposed.
    ''' </summary>
    Private Sub ReservationFull_FormClosed(ByVal sender As Object, ByVal e As Dramelio.POS.UI.Forms.BaseControl.BaseControlFormClosedArgs) Handles Me.FormClosed
        If Not Tip Is Nothing AndAlso Not Tip.IsDisposed Then
            Tip.Reload()
        End If
    End Sub
End Class
