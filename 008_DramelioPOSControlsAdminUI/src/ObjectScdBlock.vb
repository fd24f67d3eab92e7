''' <summary>
''' Edits one scheduler record in a user control that keeps the record as the binding source's data
''' source. Assigning a record copies its week days, time window, availability date and expiry date
''' into the inputs. Date.MinValue marks an unset value, and an unset expiry or start time ticks the
''' matching "no limit" box, which disables those inputs. Saving copies the inputs back, stores
''' MinValue for ticked boxes, rebuilds the week-day list, calls Save and closes the parent form
''' with OK. An exception is shown in a message box and leaves the form open.
''' </summary>
Public Class ObjectScdBlock

    Public Property CurrentObject() As Dramelio.Common.Scheduler.ObjectScedule
        Get
            ' Returns Nothing when there is no binding source or its data source is another type,
            ' so callers must allow for Nothing.
            If objBS IsNot Nothing AndAlso TypeOf objBS.DataSource Is Dramelio.Common.Scheduler.ObjectScedule Then
                Return objBS.DataSource
            End If
            Return Nothing
        End Get
        Set(ByVal value As Dramelio.Common.Scheduler.ObjectScedule)
            objBS.DataSource = value
            ' Assigning Nothing clears the data source but leaves the controls showing the
            ' previous record's values.
            If value IsNot Nothing Then
                RebindBs()
            End If
        End Set
    End Property


    Private Sub chkNoExpDate_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNoExpDate.CheckedChanged
        txtExpDate.Enabled = Not chkNoExpDate.Checked
    End Sub

    Private Sub chkNoTimeLimit_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNoTimeLimit.CheckedChanged
        txtStartTime.Enabled = Not chkNoTimeLimit.Checked
        txtEndTime.Enabled = Not chkNoTimeLimit.Checked

    End Sub

    Sub New(ByVal Obj As Dramelio.Common.Scheduler.ObjectScedule)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PreSEt()
        ' PreSEt runs first so the day list is loaded before RebindBs selects items in it.
        CurrentObject = Obj
    End Sub

    Private Sub RebindBs()
        ' Clearing first stops days from an earlier record staying selected.
        daysList.ClearSelection()
        For i = 0 To CurrentObject.WkDayList.Count - 1
            daysList.SelectItem(CurrentObject.WkDayList(i))
        Next
        If Not CurrentObject.StartTime = Date.MinValue Then
            txtStartTime.Value = CurrentObject.StartTime
        End If
        If Not CurrentObject.EndTime = Date.MinValue Then
            txtEndTime.Value = CurrentObject.EndTime
        End If
        If Not CurrentObject.ExpDate = Date.MinValue Then
            txtExpDate.Value = CurrentObject.ExpDate
        End If
        If Not CurrentObject.AvaDate = Date.MinValue Then
            DateScroller1.Value = CurrentObject.AvaDate
        End If
        ' These checks only ever tick the boxes and never untick them, so a box ticked for an
        ' earlier record stays ticked.
        If CurrentObject.ExpDate = Date.MinValue Then
            chkNoExpDate.Checked = True
        End If
        If CurrentObject.StartTime = Date.MinValue Then
            chkNoTimeLimit.Checked = True
        End If
    End Sub

    Private Sub PreSEt()
        btnCancel.Image = My.Resources.Resources.Close_32
        btnSaveClose.Image = My.Resources.Resources.OK_32
        daysList.LoadControls()
        AddHandler daysList.MouseEnter, AddressOf daysList_MouseEnter
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PreSEt()
    End Sub

    Private Sub btnSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClose.Click
        Try
            ' A ticked box clears both times, but RebindBs later tests only StartTime to decide
            ' whether to tick it again.
            If chkNoTimeLimit.Checked Then
                CurrentObject.StartTime = Date.MinValue
                CurrentObject.EndTime = Date.MinValue
            Else
                CurrentObject.StartTime = txtStartTime.Value
                CurrentObject.EndTime = txtEndTime.Value
            End If
            CurrentObject.AvaDate = DateScroller1.Value
            If chkNoExpDate.Checked Then
                CurrentObject.ExpDate = Date.MinValue
            Else
                CurrentObject.ExpDate = txtExpDate.Value
            End If
            ' The list is rebuilt from the current selection, so deselected days are dropped.
            CurrentObject.WkDayList.Clear()
            Dim SelectedItems() As Integer = daysList.GetSelected
            For i = 0 To SelectedItems.Length - 1
                CurrentObject.WkDayList.Add(SelectedItems(i))
            Next

            CurrentObject.Save()
            ParentForm.DialogResult = DialogResult.OK
            ParentForm.Dispose()
        Catch ex As Exception
            Dramelio.POS.UI.Forms.GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ParentForm.DialogResult = DialogResult.Cancel
        ParentForm.Dispose()
    End Sub

    Private Sub daysList_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        daysList.Refresh()
        daysList.Height += 1
    End Sub
End Class
