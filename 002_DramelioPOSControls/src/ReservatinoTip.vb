' Shows one reservation as a clickable tile. Assigning Entry fills the comment, phone, name,
' 12-hour time and party-size labels and tints the tile by whether the time has passed. Reload
' repaints the tile, then asks the owning ReservationBook to reload. Clicking the name opens a
' ReservationFull form that receives this tile and its entry.
Imports Dramelio.Order
Imports Dramelio.POS.UI.Forms

Public Class ReservatinoTip
    Inherits POSBaseControl

    Private m_Entry As ReservationEntry
    Public TemporoayColor As Color
    Friend ParentBook As ReservationBook

    ''' <summary>
    ''' Shared, so it holds only the most recently opened detail form across every tile.
    ''' </summary>
    Private Shared ResEntry As ReservationFull

    Public Property Entry() As ReservationEntry
        Get
            Return m_Entry
        End Get
        Set(ByVal value As ReservationEntry)
            m_Entry = value
            ' Assigning Nothing skips the refresh and leaves the previous labels on screen.
            If value IsNot Nothing Then
                RefreshInfo()
            End If
        End Set
    End Property

    Public Function Reload()
        RefreshInfo()
        If ParentBook IsNot Nothing Then
            ParentBook.Reload()
        End If
    End Function

    ''' <summary>
    ''' Requires Entry to be set first, since m_Entry is read without a null check.
    ''' </summary>
    Private Function RefreshInfo()
        lblComment.Text = m_Entry.Comment
        lblPHoneNo.Text = m_Entry.ContactInfo.Phone
        lblName.Text = m_Entry.ContactInfo.FullName

        ' Hour 13 becomes "01 P", hour 12 becomes "12 P", and hour 0 becomes "12 A".
        Dim hr As Integer = m_Entry.ReservationTime.Hour
        If hr > 11 Then
            hr -= 12
            If hr = 0 Then hr = 12
            lblTime.Text = hr.ToString("00") & ":" & m_Entry.ReservationTime.Minute.ToString("00") & " P"
        Else
            If hr = 0 Then hr = 12
            lblTime.Text = hr.ToString("00") & ":" & m_Entry.ReservationTime.Minute.ToString("00") & " A"
        End If

        lblPPl.Text = "      " & m_Entry.PplCount & " PPL"

        ' Future reservations show solid SteelBlue, and past ones show the same color at alpha 70.
        If m_Entry.ReservationTime > Now Then
            Me.BackColor = System.Drawing.Color.SteelBlue
        Else
            Me.BackColor = System.Drawing.Color.FromArgb(70, System.Drawing.Color.SteelBlue.R, System.Drawing.Color.SteelBlue.G, System.Drawing.Color.SteelBlue.B)
        End If

    End Function

    Private Sub lblName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblName.Click
        ResEntry = New ReservationFull
        ResEntry.Tip = Me
        ResEntry.Entry = m_Entry

        ' Errors from opening the form appear in a message box instead of propagating.
        Try
            ResEntry.ShowInMDIMaster(True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try

    End Sub

End Class
