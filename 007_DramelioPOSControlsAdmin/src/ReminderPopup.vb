''' <summary>
''' A user control that shows one reminder item in a borderless, semi-transparent, topmost popup and
''' records the user's answer. Each constructor runs the designer setup and then Preload to style
''' the buttons and caption. Two of the constructors also assign the Item property, which copies the
''' reminder's name, description, ID and due date onto the labels. ShowMe hosts the control in a new
''' form, slides it up from the bottom of the screen and then shows it modally. Done, Later and a
''' date picked on the month calendar each set an action on the item, save it and dispose the
''' hosting form, which ends the modal display.
''' </summary>
Public Class ReminderPopup
    Private m_ReminderItem As Reminders.ReminderItem
    ''' <summary>
    ''' Get/Set the reminder item to display
    ''' </summary>
    Public Property Item() As Dramelio.Reminders.ReminderItem
        Get
            Return m_ReminderItem
        End Get
        Set(ByVal value As Dramelio.Reminders.ReminderItem)
            m_ReminderItem = value
            ' A Nothing item is stored but leaves the labels and caption unchanged.
            If Not value Is Nothing Then
                If Not value.Reminder.Description Is Nothing Then
                    lblDesc.Text = value.Reminder.Description
                End If
                If Not value.Reminder.ReminderName Is Nothing Then
                    lblName.Text = value.Reminder.ReminderName
                End If
                ' The leading spaces leave room for the caption icon, which Preload aligns to the
                ' middle left. For example, ID 42 gives "       Reminder #42  " followed by the
                ' short due date.
                XpCaption1.Text = "       Reminder #" & value.ReminderID & "  " & value.DueDate.ToShortDateString
                lblDesc.Text = value.Reminder.Description
            End If
        End Set
    End Property
    ''' <summary>
    ''' Preloading tasks
    ''' </summary>
    Private Sub Preload()
        ' Following sizes are for each icon so we don't over load the buttons
        ' Note that the system automatically resize it make the control sluggish
        Dim optimalSize As New Size(20, 20)
        ' Double-buffered painting, with a full redraw on resize, limits flicker while ShowMe
        ' slides the host form.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)

        btnLater.Text = "Later"
        btnDone.Text = "Done"
        btnRescd.Text = "Reschd."


        btnDone.FadeApperance.IsFaded = True
        ' Each button image is redrawn as a new 20 by 20 bitmap taken from the project resources.
        btnRescd.Image = New Bitmap(My.Resources.Redo_48, optimalSize)
        btnDone.Image = New Bitmap(My.Resources.Ok_48, optimalSize)
        btnDone.TextAlign = ContentAlignment.MiddleCenter
        btnLater.TextAlign = ContentAlignment.MiddleCenter
        btnRescd.TextAlign = ContentAlignment.MiddleCenter
        btnLater.Image = New Bitmap(My.Resources.Mins_16, optimalSize)

        ' Set icon for the caption
        Dim onsiteComResourceManager As New System.ComponentModel.ComponentResourceManager(GetType(Dramelio.POS.UI.CommonHeader))

        ' The caption icon is read from the CommonHeader resources under "remindersTSP.Image" and
        ' scaled to 25 by 25. DirectCast throws if that object is not an Image.
        XpCaption1.Image = New Bitmap(DirectCast(onsiteComResourceManager.GetObject("remindersTSP.Image"), Image), 25, 25)
        XpCaption1.ImageAlign = ContentAlignment.MiddleLeft
        debugPreload()
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Preload()

    End Sub
    ''' <summary>
    ''' Form size changed event handler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Form_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Whenever the host form is resized, it is moved back to 60 pixels left of the working
        ' area's right edge and down to the working area's bottom, just out of view. The sender is
        ' used late-bound.
        Dim startX As Integer = My.Computer.Screen.WorkingArea.Width - Me.Width - 60
        Dim pos As Point = New Point(startX, Screen.PrimaryScreen.WorkingArea.Height)
        sender.location = pos
    End Sub
    ''' <summary>
    ''' Show the popup reminder message
    ''' </summary>
    Public Sub ShowMe()
        Me.Dock = DockStyle.Fill
        ' For example, a working-area width of 1920 and a control width of 300 give startX 1560. Y
        ' is the working-area height, so the popup starts just below the visible area.
        Dim startX As Integer = My.Computer.Screen.WorkingArea.Width - Me.Width - 60
        Dim pos As Point = New Point(startX, Screen.PrimaryScreen.WorkingArea.Height)

        Dim form As New Form
        Try
            form.SuspendLayout()
            form.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
            form.TopMost = True
            form.Text = ""
            form.Width = Me.Width
            form.Height = Me.Height
            form.ShowIcon = False
            form.ShowInTaskbar = False
            form.Opacity = 0.8
            form.ControlBox = False
            form.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            AddHandler form.SizeChanged, AddressOf Form_SizeChanged

            ' With Dock set to Fill above, parenting the control to the new form makes it fill the
            ' form's client area.
            Me.Parent = form
            Me.Refresh()

            ' The form has no border, so its client size matches the control's size.
            form.ClientSize = New Size(Me.Width, Me.Height)
            form.Refresh()
            form.Location = pos
            form.Refresh()
        Catch ex As Exception
        Finally
            form.ResumeLayout()
        End Try
        form.AutoSize = False

        form.Show()
        Dim n As Integer = Me.Height
        Dim bottomPos As Integer = Screen.PrimaryScreen.WorkingArea.Height - form.Height
        ' Each pass raises the form by 5% of its height, for example 10 pixels when the height is
        ' 200, until the whole form sits above the bottom of the working area.
        While (form.Top >= bottomPos)
            form.Top -= form.Height * 5 / 100
            form.Refresh()

        End While
        If form.IsDisposed Then Exit Sub

        Try
            form.BringToFront()
            form.SuspendLayout()
            ' ShowDialog cannot be called on a form that is already visible, so the form is hidden
            ' first.
            form.Visible = False
        Catch ex As Exception

        Finally
            form.ResumeLayout()

        End Try
        ' This blocks until a button or date handler disposes the form.
        form.ShowDialog()

    End Sub
    Public Sub New(ByVal ReminderItemID As Integer)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Preload()
        Dim pItem As New Dramelio.Reminders.ReminderItem
        ' The item is loaded by its ID and then passed through the Item setter so the labels are
        ' filled.
        pItem.Load(ReminderItemID)
        Item = pItem

    End Sub
    Public Sub New(ByVal pReminderItem As Dramelio.Reminders.ReminderItem)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Preload()
        Item = pReminderItem
    End Sub
    ''' <summary>
    ''' Debug preloading
    ''' </summary>
    Private Sub debugPreload()

    End Sub
    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        Item.Action = Dramelio.Reminders.ReminderAction.Done
        Item.Save()
        ' Disposing the parent form ends the ShowDialog call started in ShowMe.
        Me.ParentForm.Dispose()
    End Sub

    Private Sub btnLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLater.Click
        Item.Action = Dramelio.Reminders.ReminderAction.Later
        Item.Save()
        Me.ParentForm.Dispose()
    End Sub

    Private Sub btnRescd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRescd.Click
        ' Showing the calendar raises VisibleChanged, which docks the calendar over the whole
        ' control.
        mCal.Visible = True
    End Sub

    Private Sub mCal_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mCal.VisibleChanged
        If mCal.Visible Then
            mCal.Left = 0
            mCal.Top = 0
            mCal.BringToFront()
            mCal.Dock = DockStyle.Fill
        End If
    End Sub

    Private Sub mCal_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mCal.DateSelected
        ' e.Start, the first selected date, becomes the new due date before the item is saved as
        ' Reschediled.
        Item.DueDate = e.Start
        Item.Action = Dramelio.Reminders.ReminderAction.Reschediled
        Item.Save()
        Me.ParentForm.Dispose()
    End Sub
End Class
