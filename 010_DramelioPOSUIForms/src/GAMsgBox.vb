' Shows a modal POS message box through one shared form instance, which is recreated whenever it
' is missing or disposed. The static ShowMsgbox overloads write the text and style onto that
' instance. The form then resizes to the measured text and rebuilds its buttons and icon.
' ShowDialog picks an owner and shows the form modally, marshalling to the form's thread when
' needed. A timer counts seconds while the box is visible and hides Critical boxes after
' MaxSeconds. The shared constructor routes the services' UserWarning event into a Yes/No box, and
' each show ends by clearing the text.
Imports Dramelio.Common.Services
Imports Dramelio.Controls
Public  Class GAMsgBox

    ''' <summary>
    ''' Shared instance reused by every static ShowMsgbox call; read it through the this property so
    ''' that a disposed form is replaced first.
    ''' </summary>
    Private Shared _this As GAMsgBox
    Private Shared waitingLst As New List(Of GAMsgBox)

    Public Shared ReadOnly Property this As GAMsgBox
        Get
            ' A disposed form cannot be shown again, so a fresh one replaces it; a form that is
            ' hidden but not disposed is reused as it is.
            If (_this Is Nothing) OrElse _this.IsDisposed Then _this = New GAMsgBox
            Return _this
        End Get
    End Property

    Shared Sub New()
        ' Runs once before any shared member is first used, so the shared form and the warning
        ' subscription both exist before the first ShowMsgbox.
        _this = New GAMsgBox
        AddHandler Common.Services.UserWarning, AddressOf App_UserWarning
    End Sub

    Private Shared Sub App_UserWarning(ByVal msg As String, ByRef rs As Microsoft.VisualBasic.MsgBoxResult, ByVal raiseerrorOnCancel As Boolean)
        ' The answer goes back through the ByRef argument, so whoever raised the warning receives
        ' Yes or No from the box, shown with a seconds count of 20.
        rs = ShowMsgbox(msg, MsgBoxStyle.YesNo)
    End Sub

    Private Delegate Sub SetTextDelegate(ByVal text As String)
    Private Delegate Function ShowMsgboxDelegate(ByVal text As String, style As MsgBoxStyle, ByVal SecondsCount As Integer) As MsgBoxResult

    ''' <summary>
    ''' Caps the label at 70% and the form at 80% of the primary screen's working area; on a 1920 x
    ''' 1040 area the label tops out at 1344 x 728 and the form at 1536 x 832.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.txtMsg.MaximumSize = New Size(Screen.PrimaryScreen.WorkingArea.Width * 70 / 100, Screen.PrimaryScreen.WorkingArea.Height * 70 / 100)
        Me.MaximumSize = New Size(Screen.PrimaryScreen.WorkingArea.Width * 80 / 100, Screen.PrimaryScreen.WorkingArea.Height * 80 / 100)
    End Sub
    Public Shared Function ShowMsgbox(ByVal text As String, style As MsgBoxStyle) As MsgBoxResult
        Return ShowMsgbox(text, style, 20)
    End Function
    Public Shared Function ShowMsgbox(ex As Exception) As MsgBoxResult
        Dim logg As String = "Error unknown "
        Dim msg As String = "Unknown error"
        ' The full exception text, including the stack trace, goes to the event log, while the
        ' user sees only the Message in Critical style.
        logg = ex.ToString
        msg = ex.Message
        Common.Services.WriteToEventLog(logg, EventLogEntryType.Error, "POS", "WeltevelPOS")
        Return ShowMsgbox(msg, MsgBoxStyle.Critical)
    End Function
    Private Shared Function Chk(ByVal txt As String, ByVal msgStyle As Microsoft.VisualBasic.MsgBoxStyle, secondscount As Integer) As Boolean
        ' When the shared box is already on screen, a separate box is built with the text and
        ' style and queued in waitingLst, and False is returned; True means the shared box is
        ' free.
        If this.Visible Then
            Dim m As New GAMsgBox
            m.MsgStyle = msgStyle
            m.SetText(txt)
            waitingLst.Add(m)
            Return False
        Else
            Return True
        End If
    End Function
    Public Property Message() As String
        Get
            Return txtMsg.Text
        End Get
        Set(ByVal value As String)
            SetText(value)
        End Set
    End Property
    Private Sub SetText(ByVal msg As String)
        ' InvokeEx runs the setter on the label's thread; setting Text raises TextChanged, which
        ' resizes the whole form.
        txtMsg.InvokeEx(Sub(eb As gLabel)
                            eb.Text = msg
                        End Sub)
    End Sub
    Public Overloads Sub Hide()
        ' Overloads, not Overrides: POSForms is told of the hide only when the call goes through a
        ' GAMsgBox reference, not through a Form reference.
        POSForms.FormHide(Me)
        MyBase.Hide()
    End Sub
    Public Overloads Sub Show()
        POSForms.FormShowed(Me)
        MyBase.Show()
    End Sub
#Region "ShowDialog"
    Public Shared Event OwnerFormRequested(ByVal sender As Object, ByVal e As EventArgs, ByRef Owner As System.Windows.Forms.IWin32Window)

    Private Function MyShowDialogBoxForOwner() As MsgBoxResult
        If Me.InvokeRequired Then
            Dim d As New BaseShowDelg(AddressOf MyShowDialogBoxForOwner)
            ' Invoke returns Object, which is converted back to MsgBoxResult by value.
            Return Me.Invoke(d)
        ElseIf Me.Visible Then
            ' An already visible form cannot be shown modally, so this returns Nothing, which is
            ' MsgBoxResult value 0 and matches no button.
            Return Nothing
        Else

            ' DialogResult and MsgBoxResult share the numbers OK 1, Cancel 2, Retry 4, Yes 6 and
            ' No 7, so the buttons' DialogResult values convert straight to the matching
            ' MsgBoxResult.
            Return MyBase.ShowDialog(Owner)
        End If
    End Function
    Private Function MyShowDialogBox() As MsgBoxResult
        If Me.InvokeRequired Then
            Dim d As New BaseShowDelg(AddressOf MyShowDialogBox)
            Return Me.Invoke(d)
        Else
            Return MyBase.ShowDialog()
        End If
    End Function
    Private Delegate Function BaseShowDelg() As Object
#End Region
    Public Shared Function ShowMsgbox(ByVal text As String, style As MsgBoxStyle, ByVal SecondsCount As Integer) As MsgBoxResult
        Try

            If this Is Nothing Then _this = New GAMsgBox
            ' Text and style are written outside the lock; only the counter reset and the interval
            ' change are guarded by it.
            this.SetText(text)
            this.MsgStyle = style
            SyncLock _this
                ' Restarting the count here gives each show the full MaxSeconds before a Critical
                ' box hides itself.
                this.currentSeconds = 0
                If style = MsgBoxStyle.Critical Then Beep()
                If (style = MsgBoxStyle.Critical) Then
                    ' Only Critical changes the tick interval. Each tick lasts one second, and the
                    ' tick handler hides the box once the tick count passes MaxSeconds.
                    this.tmr.Interval = 1000
                End If
            End SyncLock
            Return this.ShowDialog()
        Catch ex As Exception
            WriteToEventLog(ex.ToString, EventLogEntryType.Error, "GAMSGBox", "WeltevelPOS")

        Finally
            ' Clearing the text after every show, including failed ones, raises TextChanged and
            ' resizes the form for empty text, so the next caller starts from a blank label.
            this.SetText("")
        End Try

    End Function
    Public Shadows Function ShowDialog() As MsgBoxResult
        Dim RES_value As MsgBoxResult
        Try
            ' A disposed form yields Nothing, which is MsgBoxResult value 0.
            If Me.IsDisposed Then Return Nothing
            Me.BringToFront()
            Me.TopMost = True
            ' The global MDI parent owns the box only while it is visible; otherwise POSForms
            ' supplies a parent, and with no owner at all the box is shown unowned.
            If POSForms.m_GlobalMDIParent IsNot Nothing AndAlso POSForms.m_GlobalMDIParent.Visible Then
                Owner = POSForms.m_GlobalMDIParent
            Else
                Owner = POSForms.GetParentForm(Me)
            End If

            If Owner IsNot Nothing Then
                RES_value = MyShowDialogBoxForOwner()
            Else
                RES_value = MyShowDialogBox()
            End If
        Catch ex As Exception
            WriteToEventLog(ex.ToString, EventLogEntryType.Error, "GAMSGBox", "WeltevelPOS")
        End Try

        Return RES_value
    End Function
    Private M_style As Microsoft.VisualBasic.MsgBoxStyle
    Public Property MsgStyle() As Microsoft.VisualBasic.MsgBoxStyle
        Get
            Return M_style
        End Get
        Set(ByVal value As Microsoft.VisualBasic.MsgBoxStyle)
            ' Every set first hides all four buttons, restores the OK image and sets the delete
            ' icon, so each style starts from the same base. Select Case compares the whole value,
            ' so combined flags such as Critical Or YesNo, and styles with no case, leave every
            ' button hidden.
            M_style = value
            btnCancel.InvokeEx(Sub(b) b.Visible = False)
            btnOK.InvokeEx(Sub(b)
                               b.Visible = False
                               b.Image = My.Resources.Resources.OK_32
                           End Sub)
            btnIgnore.InvokeEx(Sub(b) b.Visible = False)
            btnRetry.InvokeEx(Sub(b) b.Visible = False)
            MsgIcon.InvokeEx(Sub(b) b.Image = My.Resources.Resources.Symbol_Delete)
            Select Case M_style
                Case MsgBoxStyle.OkCancel
                    btnOK.InvokeEx(Sub(b) b.Visible = True)
                    btnOK.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.OK)
                    btnOK.InvokeEx(Sub(b) b.Text = " OK")
                    btnCancel.InvokeEx(Sub(b) b.Visible = True)
                    btnCancel.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.Cancel)
                    btnCancel.InvokeEx(Sub(b) b.Text = " Cancel")
                    MsgIcon.Image = My.Resources.Resources.Symbol_Warning_2_48
                Case MsgBoxStyle.YesNo
                    btnOK.InvokeEx(Sub(b) b.Visible = True)
                    btnOK.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.Yes)
                    btnOK.InvokeEx(Sub(b) b.Text = " Yes")
                    btnCancel.InvokeEx(Sub(b) b.Visible = True)
                    btnCancel.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.No)
                    btnCancel.InvokeEx(Sub(b) b.Text = " No")
                    MsgIcon.InvokeEx(Sub(b) b.Image = My.Resources.Resources.Symbol_Warning_2_48)
                ' Critical keeps the delete icon set above and shows only OK.
                Case MsgBoxStyle.Critical
                    btnOK.InvokeEx(Sub(b) b.Text = " OK")
                    btnOK.InvokeEx(Sub(b) b.Visible = True)
                    btnOK.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.OK)
                Case MsgBoxStyle.Information
                    btnOK.InvokeEx(Sub(b) b.Text = " OK")
                    btnOK.InvokeEx(Sub(b) b.Visible = True)
                    btnOK.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.OK)
                    MsgIcon.InvokeEx(Sub(b) b.Image = My.Resources.Resources.Symbol_Information)
                ' RetryCancel reuses btnOK as the Retry button with its own image, so btnRetry
                ' stays hidden.
                Case MsgBoxStyle.RetryCancel
                    btnOK.InvokeEx(Sub(b) b.Text = " Retry")
                    btnOK.InvokeEx(Sub(b) b.Visible = True)
                    btnOK.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.Retry)
                    btnOK.InvokeEx(Sub(b) b.Image = My.Resources.Resources.Redo_24)
                    btnCancel.InvokeEx(Sub(b) b.Visible = True)
                    btnCancel.InvokeEx(Sub(b) b.DialogResult = Windows.Forms.DialogResult.Cancel)
                    btnCancel.InvokeEx(Sub(b) b.Text = " Cancel")

            End Select
            ' Changing the style restarts the Critical countdown as well.
            currentSeconds = 0
            flowButtons.InvokeEx(Sub(f)
                                     f.Invalidate()
                                 End Sub)
            btnOK.InvokeEx(Sub(f)
                               f.Invalidate()
                           End Sub)
            btnCancel.InvokeEx(Sub(f) f.Invalidate())


        End Set
    End Property
#Region "Timer"
    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' Ticks while hidden do nothing, so the count only advances while the box is on screen.
        If Not Me.Visible Then Return
        currentSeconds += 1
        If MsgStyle = MsgBoxStyle.Critical Then
            ' With MaxSeconds at 5 and the one-second Critical interval, the count passes 5 on the
            ' sixth tick, so the box hides about six seconds after it appears.
            If currentSeconds > MaxSeconds Then
                Me.InvokeEx(Sub(f) f.Hide())
            End If
        End If
        flowButtons.InvokeEx(Sub(f)
                                 ' Keeps the button strip as wide as the form after the form has
                                 ' been resized to new text.
                                 If Not f.Width = Me.Width Then
                                     f.Width = Me.Width
                                 End If
                                 f.Refresh()
                                 f.Invalidate()
                             End Sub)
        btnOK.InvokeEx(Sub(f)
                           ' Critical boxes show the elapsed seconds on the OK button, such as "OK
                           ' 3" after three ticks.
                           If (MsgStyle = MsgBoxStyle.Critical) Then f.Text = "OK " & currentSeconds
                           f.Invalidate()
                       End Sub)
        btnCancel.InvokeEx(Sub(f) f.Invalidate())
        btnCancel.InvokeEx(Sub(f) f.Invalidate())
    End Sub
#End Region


    ''' <summary>
    ''' The form is sized to the measured text. For text measuring 300 x 21 with the 41-high OK
    ''' button, the height becomes 22 and the form becomes 352 x 104 (22 + 2 * 41). The label's
    ''' MaximumSize from the constructor caps the result.
    ''' </summary>
    Private Sub txtMsg_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtMsg.TextChanged
        txtMsg.InvokeEx(Sub(t) t.Invalidate())
        ' GetActualSize measures the label's current text, and the width below is raised to the
        ' TextRenderer measurement whenever that one is larger.
        Dim sz As SizeF = txtMsg.GetActualSize
        sz.Height += 1
        ' Capped at the label's MaximumSize: Mono does not hold a form to its MaximumSize, and a
        ' stack trace measures wider than the screen.
        msgWds = Math.Min(Math.Max(CInt(sz.Width), TextRenderer.MeasureText(txtMsg.Text, txtMsg.Font).Width), txtMsg.MaximumSize.Width)
        msgHt = Math.Min(CInt(sz.Height), txtMsg.MaximumSize.Height)
        ' The label takes the measured width (Mono's own label sizing is narrower than the text it
        ' draws, and the text can draw wider than MeasureString), and its margins are part of the width.
        txtMsg.MinimumSize = New Size(Math.Min(msgWds, txtMsg.MaximumSize.Width), 0)
        Dim minwds As Integer = (msgWds + 52 + txtMsg.Margin.Horizontal)
        Dim minht As Integer = (msgHt + btnOK.Height * 2)
        Me.Size = New Size(minwds, minht)
        Invalidate()
    End Sub

    Private Sub GAMsgBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Centering happens on Load, after the text set before the show has already sized the
        ' form.
        InvokeEx(Sub(f) f.CenterToScreen())
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

    End Sub

    ''' <summary>
    ''' Ticks counted since the last show or style change; both ShowMsgbox and the MsgStyle setter
    ''' reset it.
    ''' </summary>
    Dim currentSeconds As Integer = 0
    ''' <summary>
    ''' Shared by all instances, so changing it alters the Critical timeout of every box.
    ''' </summary>
    Public Shared MaxSeconds As Integer = 5
    Private busyResizing As Boolean
    Private waitSizing As Boolean
    ''' <summary>
    ''' Last text size measured in txtMsg_TextChanged, after capping to the label's MaximumSize.
    ''' </summary>
    Private msgWds As Integer
    Private msgHt As Integer
    Private Sub GAMsgBox_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

    End Sub
End Class
