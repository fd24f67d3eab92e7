Imports Dramelio.Common
Imports Dramelio.Messageing
Imports Dramelio.POS.UI.Forms

''' <summary>
''' Shows how many unread messages the logged-in employee has. A click opens the first unread
''' message, or a new message when none is unread. Setting Reset makes every inbox button count
''' again, as after a message is sent.
''' </summary>
Public Class InboxButton
    Inherits Dramelio.POS.UI.POSButton

    Private Shared Event ResetRequested()

    Public Shared WriteOnly Property Reset() As Boolean
        Set(ByVal value As Boolean)
            If value Then RaiseEvent ResetRequested()
        End Set
    End Property

    Public Sub New()
        Text = "Inbox"
        AddHandler ResetRequested, AddressOf RefreshCount
        AddHandler Services.UserLoggedIn, AddressOf EmployeeChanged
        ' A button made after the login counts at once.
        RefreshCount()
    End Sub

    Private Sub EmployeeChanged(ByVal EmpID As Integer)
        RefreshCount()
    End Sub

    Private Sub InboxButton_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        RemoveHandler ResetRequested, AddressOf RefreshCount
        RemoveHandler Services.UserLoggedIn, AddressOf EmployeeChanged
    End Sub

    Public Sub RefreshCount()
        Try
            If Not Services.IsEmployeeLoggedIn(False) Then
                Text = "Inbox"
                Exit Sub
            End If
            Dim count As Integer = MessageCollection.GetNewMessagesCount(Services.CurrentUser.ID)
            Text = IIf(count > 0, "Inbox (" & count & ")", "Inbox")
        Catch ex As Exception
            Text = "Inbox"
        End Try
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        Try
            Dim unread As MessageCollection = MessageCollection.GetNewMessages(Services.CurrentUser.ID)
            If unread Is Nothing OrElse unread.Count = 0 Then
                MessageControl.SendMessage()
            Else
                MessageControl.ShowMessage(unread(0).MessageID)
            End If
            RefreshCount()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub
End Class
