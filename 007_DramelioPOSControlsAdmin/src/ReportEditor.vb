' Provides an admin editor for a saved report: its SQL text, extended property words and parameter
' values. Assigning CurrentReport fills the form, ticks the property check boxes and scans the SQL
' for @parameters. Previewing collects the values typed into the parameter grid and runs the
' report and its totals query into two grids. The query runs either for an archive or for the
' start and end dates from rptOptions. Saving copies the text boxes back into the report. Deleting
' and saving both close the hosting form.
Imports Dramelio.Reports
Imports Dramelio.Data.Tools
Imports Dramelio.Data
Imports Dramelio.POS.UI.Forms
Imports System.Data.SqlClient

Public Class ReportEditor
    Inherits BaseAdminControl

    ''' <summary>
    ''' Only one preview thread is tracked at a time; the previous one is aborted before a new one
    ''' starts.
    ''' </summary>
    Private thPreview As Threading.Thread
    ''' <summary>
    ''' Backs the parameter grid; it is created once and then reused, with its rows cleared on each
    ''' rescan.
    ''' </summary>
    Private parmDt As DataTable
    ''' <summary>
    ''' Set while Readtxt updates check boxes, so that the change handler does not edit the property
    ''' text during that time.
    ''' </summary>
    Private loading As Boolean

    Public Property CurrentReport() As Dramelio.Reports.Report
        Get
            Return rptBS.DataSource
        End Get
        Set(ByVal value As Dramelio.Reports.Report)
            ' ResetBindings pushes the new report into every control bound to rptBS before the
            ' text boxes and parameters below are refreshed.
            rptBS.DataSource = value
            rptBS.ResetBindings(False)
            If value Is Nothing = False Then
                TitleText = value.ReportTitle
                ' A report with no title is shown as "New Report".
                If TitleText = "" Then TitleText = "New Report"
            End If
          
            Readtxt()
            ShowDelete = True
            LabelTextBox1.Text = value.ExtendedProperites
            LabelTextBox2.Text = value.TotalExtendedProperites
            ' Rescans the SQL text, so the parameter grid always matches the report that was just
            ' assigned.
            DetectParms()
        End Set
    End Property

    Public Sub New( _
        ByVal rptID As Integer)
        InitializeComponent()
        CurrentReport = New Report(rptID)
    End Sub

    Public Sub New(ByVal Rpt As Report)
        InitializeComponent()
        CurrentReport = Rpt
        ' The report is reloaded by its own ReportID after the setter has already filled the form.
        CurrentReport.Load(CurrentReport.ReportID)
    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub ReportEditor_DeleteItem(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.DeleteItem
        Try
            CurrentReport.Delete()
            ParentForm.Dispose()
        Catch ex As Exception
            ' Setting Cancel tells the base control that the delete did not happen, and the form
            ' stays open to show the error.
            Cancel = True
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub ReportEditor_SaveClose(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveClose
        Try
            SaveMe()
        Catch ex As Exception
            Cancel = True
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub SaveMe()
        ' Every save marks the report as available in a grid, whatever its earlier setting was.
        CurrentReport.IsGridAvaliable = True
        CurrentReport.BaseSql = PosTextBox2.Text
        CurrentReport.ExtendedProperites = LabelTextBox1.Text
        CurrentReport.TotalExtendedProperites = LabelTextBox2.Text
        CurrentReport.Save()
    End Sub
    Private Sub ReportEditor_SaveNew(ByVal sender As Object, ByRef Cancel As Boolean) Handles Me.SaveNew
        Try
            SaveMe()
            ' The new blank editor (ID 0) is built before this form is disposed, then shown in its
            ' own keyboard form.
            Dim newEditor As New ReportEditor(0)
            ParentForm.Dispose()
            newEditor.ShowKeyBoardForm()
        Catch ex As Exception
            Cancel = True
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub



    Private Sub FlowSzChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FlowLayoutPanel1.SizeChanged
        dgParms.Dock = DockStyle.None
        ' Keeps the grid slightly smaller than the panel, for example a 400x300 panel gives a
        ' 390x250 grid.
        dgParms.Width = FlowLayoutPanel1.Width - 10
        dgParms.Height = FlowLayoutPanel1.Height - 50
    End Sub
   
    Private Sub AsyncPreview()
        Try

            dg.BorderStyle = BorderStyle.None
            gvTotals.BorderStyle = BorderStyle.None
            gvTotals.IsLoadingMode = True
            dg.IsLoadingMode = True
            CurrentReport.MaxReturn = rptOptions.MaxReturnValue
            CurrentReport.DateGroupType = rptOptions.GroupDateType

            Dim p As New ArrayList

            ' Each grid row is a name and value pair; rows with no value are left out, so the
            ' report gets no parameter for them.
            For Each rw As DataGridViewRow In dgParms.Rows
                If rw.DataBoundItem(1) Is Nothing = False Then
                    p.Add(New SqlClient.SqlParameter(rw.DataBoundItem(0).ToString, rw.DataBoundItem(1)))
                End If

            Next

            Dim dt As DataTable
            If rptOptions.Type = ReporterOptionsV2.OptionType.Archive Then
                ' For an archive the date range is not used; the archive ID is passed as an extra
                ' parameter instead.
                p.Add(New SqlClient.SqlParameter("arcs.ArchiveID", rptOptions.ArchiveID))
                dt = CurrentReport.Search(p)
            Else
                dt = CurrentReport.Search(rptOptions.StartDate, rptOptions.EndDate, p)
            End If
            SetDataSource(dg, dt, Nothing)
            ' If the report has no totals SQL, this empty table is still bound, which clears the
            ' totals grid from any earlier preview.
            Dim dtTotal As New System.Data.DataTable
            ' The totals query starts from a fresh list, so grid parameters are not passed to it;
            ' outside archive mode it gets no parameters at all.
            p = New ArrayList
            If CurrentReport.BaseTotalSql = "" = False Then
                If rptOptions.Type = ReporterOptionsV2.OptionType.Archive Then
                    p.Add(New SqlClient.SqlParameter("arcs.ArchiveID", rptOptions.ArchiveID))
                    dtTotal = CurrentReport.SearchTotal(New Date, New Date, Nothing, Nothing, Nothing, p)
                Else
                    dtTotal = CurrentReport.SearchTotal(rptOptions.StartDate, rptOptions.EndDate, Nothing, Nothing, Nothing, Nothing)
                End If
            End If
            SetDataSource(gvTotals, dtTotal, Nothing)

        Catch ex As Exception
            ' An abort from btnPreview_Click starting a newer preview ends this one silently.
            If TypeOf ex Is System.Threading.ThreadAbortException Then Return
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub PreviewReport()

        Try
            ' The work runs on this background thread only to call Invoke; AsyncPreview itself
            ' runs on the UI thread because it touches controls.
            Me.Invoke(New MethodInvoker(AddressOf AsyncPreview))
            Dim t As New DataTable

        Catch ex As Exception
            If TypeOf ex Is System.Threading.ThreadAbortException Then Return
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    Private Sub ReportEditor_ShowReportClicked() Handles Me.ShowReportClicked

    End Sub
   
    Private Sub DetectParms()

        If parmDt Is Nothing = True Then
            parmDt = New System.Data.DataTable
            parmDt.Columns.Add("Name")
            parmDt.Columns.Add("Value")
            dgParms.AutoGenerateColumns = False
            dgParms.Columns(0).DataPropertyName = "Name"
            dgParms.Columns(1).DataPropertyName = "Value"
        Else
            parmDt.Rows.Clear()
        End If
        dgParms.ReadOnly = False
        ' Lowercasing makes the duplicate check case-insensitive; line breaks become spaces so
        ' that a name ends at the end of a line.
        Dim txt As String = PosTextBox2.Text.ToLower.Replace(vbCrLf, " ")
        Dim i As Integer

        While i > -1
            ' Searching resumes one character past the previous "@"; when no more are found, i
            ' becomes -1 and the loop ends.
            i = txt.IndexOf("@", i)
            If i > -1 Then
                Dim ends As Integer = txt.IndexOf(" ", i)
                ' A name at the very end of the text runs to its last character.
                If ends = -1 Then ends = txt.Length
                If ends > -1 Then
                    Dim dr As DataRow = parmDt.NewRow
                    Dim parmName As String = txt.Substring(i, ends - i)
                    ' Example: "in (@Store, @store)" gives "store" from "@store,", and "@store)"
                    ' also reduces to "store", so it is skipped as a duplicate.
                    parmName = parmName.Replace("@", "")
                    parmName = parmName.Replace(",", "")
                    parmName = parmName.Replace(")", "")
                    If parmName <> "companyid" AndAlso parmName <> "startdate" AndAlso parmName <> "enddate" Then

                        dr(0) = parmName
                        Dim alreadyListed As Boolean = False
                        For Each listedRow As DataRow In parmDt.Rows
                            If listedRow(0).ToString.ToLower.Trim = parmName Then
                                alreadyListed = True
                                Exit For
                            End If
                        Next
                        If alreadyListed = False Then parmDt.Rows.Add(dr)
                    End If
                End If
                
                i += 1
            End If
        End While
        dgParms.DataSource = parmDt
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            ' The text is only rescanned if the grid is empty, so parameter values already typed
            ' are kept between previews.
            If dgParms.DataSource Is Nothing Then
                DetectParms()
            ElseIf dgParms.DataSource.Rows.Count = 0 Then
                DetectParms()

            End If


            dg.IsLoadingMode = True

            Try
                ' Any error from aborting the earlier thread is ignored so the new preview can
                ' still start.
                If Not thPreview Is Nothing Then thPreview.Abort()
            Catch ex As Exception

            End Try
            thPreview = Nothing
            thPreview = New Threading.Thread(AddressOf Me.PreviewReport)
            thPreview.Start()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex)
        End Try
    End Sub

    Private Sub dg_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dg.DataBindingComplete
        ' Column settings from the report are reapplied after each binding, because every preview
        ' rebinds dg.
        dg.ApplyReportColumnsAtt(CurrentReport)
    End Sub

    Private Sub RemoveWord(ByVal wrd As String)
        ' Removes every occurrence of the word, including where it sits inside a longer word.
        LabelTextBox1.Text = LabelTextBox1.Text.Replace(wrd, "")
    End Sub

    Private Sub AddWord(ByVal wrd As String)
        ' The check is case-insensitive and matches substrings: with "sum count" present, adding
        ' "Count" changes nothing.
        If LabelTextBox1.Text.ToLower.IndexOf(wrd.ToLower.Trim) = -1 Then
            LabelTextBox1.Text &= " " & wrd
        End If

    End Sub

    Private Sub GaRadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GaRadioButton4.CheckedChanged, _
        GaRadioButton5.CheckedChanged, GaRadioButton3.CheckedChanged, GaRadioButton2.CheckedChanged, GaRadioButton7.CheckedChanged, GaRadioButton6.CheckedChanged, GaRadioButton1.CheckedChanged
        ' Changes are ignored while loading is True, so nothing is added or removed during that
        ' time.
        If loading = True Then Return
        ' Buttons without a Tag are not tied to any property word.
        Dim tg As String = sender.Tag
        If tg Is Nothing Then Return
        If sender.Checked Then
            AddWord(tg)
        Else
            RemoveWord(tg)
        End If
    End Sub

    Private Sub Readtxt()
        Dim propertiesText As String

        Try
            propertiesText = CurrentReport.ExtendedProperites.ToLower.Trim
            loading = True
            For Each ctr As Control In TableLayoutPanel3.Controls

                If TypeOf ctr Is Dramelio.Controls.GACheckBox Then
                    Dim chk As Dramelio.Controls.GACheckBox = ctr
                    If chk.Tag Is Nothing = False Then
                        Dim tagText As String = chk.Tag
                        tagText = tagText.ToLower.Trim
                        ' A box is ticked when its tag appears anywhere in the extended
                        ' properties, ignoring case.
                        If propertiesText.IndexOf(tagText) > -1 Then

                            chk.Checked = True
                        Else
                            chk.Checked = False
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Throw
        Finally
            ' The flag is cleared even when reading fails; the exception is still passed on to the
            ' caller.
            loading = False
        End Try


    End Sub

    Private Sub rptOptions_ArchiveChanged(ByVal arc As Dramelio.Financial.Archive) Handles rptOptions.ArchiveChanged
        ' Unlike the preview button, this runs the query directly on the thread that raised the
        ' event.
        AsyncPreview()
    End Sub

    Private Sub rptOptions_ParametersChanged(ByVal sender As Object, ByVal e As ReportParameters) Handles rptOptions.ParametersChanged

    End Sub

    Private Sub rptOptions_ShowReportButtonClicked(ByVal Sender As Object, ByVal e As System.EventArgs) Handles rptOptions.ShowReportButtonClicked
        ' This runs directly on the event's thread, with no background thread involved.
        AsyncPreview()
    End Sub
End Class
