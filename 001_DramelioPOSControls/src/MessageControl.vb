' Composes and displays internal employee messages in a control with To, CC and BCC boxes.
' Recipients are held as lists of employee IDs. Picking from RecieptSelector or pressing Backspace
' edits the list of the box last entered (CurrentSel), and ShowList then redraws that box from its
' list. ShowMessage fills a read-only view of a stored message, marks it read for the current user
' and saves it, and the Reply, Forward and Delete buttons then act on orgID. SendMessage opens an
' editable copy that can quote the original, and the SaveClose handler merges typed names into the
' lists before sending through MessageCollection according to the IsReply and IsForword flags.
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Messageing

Public Class MessageControl

    ''' <summary>
    ''' The three lists hold Integer employee IDs, filled from RecieptSelector, from stored
    ''' recipients or from typed names, and are passed as they are to MessageCollection on save.
    ''' </summary>
    Public SendTo As New ArrayList
    Public CCList As New ArrayList
    Public BCC As New ArrayList
    Public IsReply As Boolean
    Public IsForword As Boolean
    ''' <summary>
    ''' ID of the message on display or being answered; it is 0 for a new message, because
    ''' SendMessage() passes Nothing for it.
    ''' </summary>
    Public orgID As Integer


    ''' <summary>
    ''' The picked employee ID is appended to the list of the box that last got focus, and then only
    ''' that box is redrawn.
    ''' </summary>
    Private Sub RecieptSelector_SelectionChanged(ByVal sender As Object, ByVal ItemID As Integer) Handles RecieptSelector.SelectionChanged
        Select Case CurrentSel
            Case MessageReciepentType.BCC
                BCC.Add(ItemID)
                ShowList(BCC, txtBCC)
            Case MessageReciepentType.CC
                CCList.Add(ItemID)
                ShowList(CCList, txtCC)
            Case MessageReciepentType.ToAddress
                SendTo.Add(ItemID)
                ShowList(SendTo, txtTo)
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the box from the list as "&lt;name&gt;; " per entry, so the list is the only source
    ''' of truth and typed text is discarded. The caret is put back, clamped to the new length.
    ''' Example: {5, 12} gives "&lt;Maria&gt;; &lt;Tom&gt;; ".
    ''' </summary>
    Private Sub ShowList(ByVal List As ArrayList, ByVal txt As TextBox)
        Dim pos As Integer = txt.SelectionStart
        txt.Text = ""
        For i As Integer = 0 To List.Count - 1
            txt.Text &= "<" & Model.Employees.EmployeeCollection.GetUserName(List(i)) & ">; "
        Next
        If pos <= txt.Text.Length Then txt.SelectionStart = pos Else txt.SelectionStart = txt.Text.Length
    End Sub

    Public Shared Sub ShowMessage(ByVal MessageID As Integer)
        Dim m As New MessageControl
        Try
            Dim msg As New Message(MessageID)
            m.txtMessage.Text = msg.MessageContent
            m.txtMessage.Enabled = False
            m.RecieptSelector.Visible = False
            m.txtBCC.Enabled = False
            m.txtCC.Enabled = False
            m.txtTo.Enabled = False
            ' Any recipient whose type is neither CC nor BCC goes into the To list.
            For I As Integer = 0 To msg.Reciepents.Count - 1
                If msg.Reciepents(I).Type = MessageReciepentType.CC Then
                    m.CCList.Add(msg.Reciepents(I).EmployeeID)
                ElseIf msg.Reciepents(I).Type = MessageReciepentType.BCC Then
                    m.BCC.Add(msg.Reciepents(I).EmployeeID)
                Else
                    m.SendTo.Add(msg.Reciepents(I).EmployeeID)
                End If
            Next
            m.ShowList(m.CCList, m.txtCC)
            m.ShowList(m.BCC, m.txtBCC)
            m.ShowList(m.SendTo, m.txtTo)
            ' Opened by its reader, the message is read.
            For Each r As MessageReciepent In msg.Reciepents
                If r.EmployeeID = Common.Services.CurrentUser.ID Then r.IsRead = True
            Next
            ' Save runs on every view, even when the current user is not a recipient and no flag
            ' changed.
            msg.Save()
            m.txtSubject.Text = msg.Subject
            ' The read-only view collapses the last column of tblAll to zero width and turns
            ' ShowSaveClose off.
            m.tblAll.ColumnStyles(m.tblAll.ColumnStyles.Count - 1).Width = 0
            m.ShowSaveClose = False
            ' orgID is kept so that btnReply, btnForword and btnDelete act on this message.
            m.orgID = MessageID
            m.ShowDialog(True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Public Shared Sub SendMessage()
        ' Nothing passed for the Integer OrgID parameter arrives as 0.
        SendMessage(False, False, Nothing)
    End Sub

    Public Shared Sub SendMessage(ByVal Isreply As Boolean, ByVal IsForwoed As Boolean, ByVal OrgID As Integer)
        Dim m As New MessageControl
        Try
            m.orgID = OrgID
            m.IsForword = IsForwoed
            m.IsReply = Isreply
            ' Either flag puts the original below four blank lines, with a ">>" header giving its
            ' subject, date and sender.
            If IsForwoed Or Isreply Then
                Dim o As New Message(OrgID)
                Dim str As String = vbCrLf & vbCrLf & vbCrLf & vbCrLf
                str &= ">> Forwored Message " & vbCrLf
                str &= ">> Subject :" & o.Subject & vbCrLf
                str &= ">> Date :" & o.MessageDate.ToShortDateString & " " & o.MessageDate.ToShortTimeString & vbCrLf
                str &= ">> From :" & o.FromEmployee & vbCrLf
                str &= "------------------------------------------------------------------------" & vbCrLf
                ' Every line of the original gets the ">> " prefix, so "Hi" & vbCrLf & "Bye"
                ' becomes ">> Hi" & vbCrLf & ">> Bye".
                str &= ">> " & o.MessageContent.Replace(vbCrLf, vbCrLf & ">> ")
                m.txtMessage.Text = str
                ' With the caret at 0, new text is typed above the quoted block.
                m.txtMessage.SelectionStart = 0
                m.txtMessage.SelectionLength = 0
            End If
            m.orgID = OrgID
            ' In compose mode the row holding tblFunctions is collapsed to zero height.
            m.tblAll.RowStyles(m.tblAll.GetRow(m.tblFunctions)).Height = 0
            m.ShowControlInForm("", True)
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub MessageControl_FormShowing(ByRef MyForm As Object) Handles Me.FormShowing

        ' MyForm is late bound, so AcceptButton is cleared on whatever form hosts the control.
        ' This keeps Enter from firing the default button while the user is typing.
        MyForm.AcceptButton = Nothing
        If TypeOf MyForm Is frmShow Then DirectCast((MyForm), frmShow).btnOk.Image = My.Resources.Transfer_Out
    End Sub

    Private Sub MessageControl_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            Dim m As New Message
            ' Names typed in the boxes are recipients as the picked ones are.
            AddTyped(SendTo, txtTo) : AddTyped(CCList, txtCC) : AddTyped(BCC, txtBCC)
            ' IsReply is tested before IsForword, so it wins if both are set. Every path sends
            ' from the current user's ID with the merged lists.
            If IsReply Then
                MessageCollection.Reply(orgID, Common.Services.CurrentUser.ID, SendTo, CCList, BCC, txtSubject.Text, txtMessage.Text)
            ElseIf IsForword Then
                MessageCollection.Forwored(orgID, Common.Services.CurrentUser.ID, SendTo, CCList, BCC, txtSubject.Text, txtMessage.Text)
            Else
                MessageCollection.SendMessage(Common.Services.CurrentUser.ID, SendTo, CCList, BCC, txtSubject.Text, txtMessage.Text)
            End If
            ' Reset on InboxButton is set only after the send call returns without error.
            InboxButton.Reset = True
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
            ' Setting the ByRef Cancel hands the failure back to whoever raised SaveClose. The
            ' lists keep the IDs that AddTyped merged.
            Cancel = True
        End Try

    End Sub
    ''' <summary>
    ''' Set only by the Enter handler below; it decides which list and box the selector handler,
    ''' CrList and CrTextBox use.
    ''' </summary>
    Dim CurrentSel As MessageReciepentType
    Private Sub txtTo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTo.Enter, txtBCC.Enter, txtCC.Enter
        If sender Is txtTo Then
            CurrentSel = MessageReciepentType.ToAddress
        ElseIf sender Is txtBCC Then
            CurrentSel = MessageReciepentType.BCC
        Else
            CurrentSel = MessageReciepentType.CC
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing when CurrentSel matches none of the three types, and DeleteFrom checks for
    ''' that.
    ''' </summary>
    Private ReadOnly Property CrTextBox() As TextBox
        Get
            Select Case CurrentSel
                Case MessageReciepentType.BCC
                    Return txtBCC
                Case MessageReciepentType.CC
                    Return txtCC
                Case MessageReciepentType.ToAddress
                    Return txtTo
            End Select
            Return Nothing
        End Get
    End Property
    Private ReadOnly Property CrList() As ArrayList
        Get
            Select Case CurrentSel
                Case MessageReciepentType.BCC
                    Return BCC
                Case MessageReciepentType.CC
                    Return CCList
                Case MessageReciepentType.ToAddress
                    Return SendTo
            End Select
            Return Nothing
        End Get
    End Property
    Private Sub txtTo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTo.TextChanged

    End Sub
    ''' <summary>
    ''' Adds the employees whose names are typed between the "&lt;name&gt;;" entries, e.g. "Tom Baker;".
    ''' </summary>
    Private Sub AddTyped(ByVal List As ArrayList, ByVal txt As TextBox)
        ' Entries written by ShowList start with "<" after trimming and are skipped. Unknown names
        ' (ID not above 0) and IDs already in the list are skipped too. For example, "<Tom>; Ann;"
        ' splits into "<Tom>", " Ann" and "", and only "Ann" can add an ID.
        For Each part As String In txt.Text.Split(";"c)
            Dim id As Integer = Model.Employees.EmployeeCollection.GetUserID(part.Trim)
            If Not part.Trim.StartsWith("<") AndAlso id > 0 AndAlso Not List.Contains(id) Then List.Add(id)
        Next
    End Sub
    Private Sub DeleteFrom()
        Dim list As ArrayList = CrList
        Dim txt As TextBox = CrTextBox
        If txt Is Nothing Or list Is Nothing Then Exit Sub
        Dim Pos As Integer = txt.SelectionStart
        ' Each piece after the split is one entry without its "<". Running lengths, counting each
        ' "<", find the entry at the caret. Example: "<5>; <12>; " with caret 6 gives pieces of 4
        ' and 5, sums 5 and 10, so index 1 (12) is removed.
        Dim a() As String = txt.Text.Split(New Char() {"<"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim IDX As Integer = -1
        Dim ccofs As Integer
        For i As Integer = 0 To a.Length - 1
            ccofs += a(i).Length + 1
            If ccofs >= Pos Then IDX = i : Exit For
        Next
        If IDX > -1 Then
            ' The piece index matches the list index because ShowList writes one "<" per list
            ' entry, in list order. The bound check covers text that has more pieces than IDs.
            If IDX < list.Count Then list.RemoveAt(IDX)
        End If
        ShowList(list, txt)
    End Sub
    Private Sub txtCC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCC.KeyUp, txtBCC.KeyUp, txtTo.KeyUp
        ' KeyUp runs after Backspace has already edited the text. DeleteFrom then drops the whole
        ' entry at the caret and rebuilds the box from its list.
        If e.KeyCode = Keys.Back Then DeleteFrom()

    End Sub

    Private Sub txtCC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCC.TextChanged

    End Sub

    Private Sub txtBCC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBCC.TextChanged

    End Sub

    Sub New()
        InitializeComponent()
        ' Set after InitializeComponent, because RecieptSelector exists only once the designer
        ' code has run.
        RecieptSelector.ActiveOnly = True

    End Sub

    Private Sub PosButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Closes by disposing the hosting form.
        ParentForm.Dispose()
    End Sub

    Private Sub btnForword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForword.Click

        ' Opens a new compose control in forward mode for the message on display.
        SendMessage(False, True, orgID)
    End Sub

    Private Sub btnReply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReply.Click

        SendMessage(True, False, orgID)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Deletes the stored message by orgID and then disposes the hosting form. On error the
        ' form is left open and the error is shown.
        Dim m As New Message(orgID)
        Try
            m.Delete()
            ParentForm.Dispose()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnNewMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewMessage.Click
        ' Starts a blank message with orgID 0.
        SendMessage()
    End Sub
End Class
