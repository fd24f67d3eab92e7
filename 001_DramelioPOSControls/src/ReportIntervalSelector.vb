''' <summary>
''' A drop-down report period picker: a button opens a context menu whose checkable items choose
''' Today, Interval or Archive, and whose preset items set a start and end date relative to today.
''' The CheckedChanged events of those three items share one handler, which stores the item's Tag as
''' the type, relabels the button and unchecks the menu's other top-level items. The busy flag lets
''' the Type setter check an item without that handler raising SelectionChanged. Preset clicks set
''' Type to Interval, store the dates, then raise SelectionChanged and IntervalChanged, so both
''' events see the new dates.
''' </summary>
Public Class ReportIntervalSelector

    ''' <summary>
    ''' Only the preset handlers write these fields; assigning StartDate or EndDate directly raises
    ''' no event.
    ''' </summary>
    Private m_StartDate As Date
    <System.ComponentModel.Browsable(False), _
   System.ComponentModel.DefaultValue("")> _
    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As Date)
            m_StartDate = value
        End Set
    End Property

    Private m_EndDate As Date
    <System.ComponentModel.Browsable(False), _
   System.ComponentModel.DefaultValue("")> _
    Public Property EndDate() As Date
        Get
            Return m_EndDate
        End Get
        Set(ByVal value As Date)
            m_EndDate = value
        End Set
    End Property

    Private m_Type As ReporterOptionsV2.OptionType = ReporterOptionsV2.OptionType.Today
    <System.ComponentModel.DefaultValue(ReporterOptionsV2.OptionType.Today)> _
    Public Property Type() As ReporterOptionsV2.OptionType
        Get
            Return m_Type
        End Get
        Set(ByVal value As ReporterOptionsV2.OptionType)
            m_Type = value

            ' busy is True only while Checked is assigned, so the shared handler updates m_Type
            ' and the label but raises no SelectionChanged; Finally clears it even if the
            ' assignment throws.
            Try
                busy = True

                ' Other values change m_Type but check no item.
                Select Case value
                    Case ReporterOptionsV2.OptionType.Today
                        Me.TSMToday.Checked = True
                    Case ReporterOptionsV2.OptionType.Interval
                        Me.TSMInterval.Checked = True
                    Case ReporterOptionsV2.OptionType.Archive
                        Me.TSMArchive.Checked = True
                End Select
            Catch ex As Exception
                Throw ex
            Finally
                busy = False
            End Try

        End Set
    End Property


    Private busy As Boolean

    Event SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs, ByVal type As ReporterOptionsV2.OptionType)
    Event IntervalChanged(ByVal sender As Object, ByVal e As System.EventArgs, ByVal StDate As Date, ByVal EnDate As Date)

    ''' <summary>
    ''' Members of sender are reached late-bound, so each handled item must expose Checked, Tag and
    ''' Text. Unchecking another item fires this handler again for it, but the Checked test makes
    ''' that call do nothing.
    ''' </summary>
    Private Sub TSMArchive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMArchive.CheckedChanged, TSMInterval.CheckedChanged, TSMToday.CheckedChanged

        If sender.checked AndAlso Not sender.tag Is Nothing Then
            m_Type = sender.tag
            If Not busy Then RaiseEvent SelectionChanged(sender, e, m_Type)

            Me.btnShowReport.Text = sender.text
            ' Only top-level menu items are walked, so items inside submenus keep their check
            ' state.
            For Each x As ToolStripItem In Me.ContextMenuStrip1.Items
                If TypeOf x Is ToolStripMenuItem Then
                    Dim item As ToolStripMenuItem = DirectCast(x, ToolStripMenuItem)
                    If Not item Is sender Then item.Checked = False
                End If
            Next
        End If


    End Sub

    Private Sub btnShowReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowReport.Click
        ' Opens the menu at the button's top-left corner.
        ContextMenuStrip1.Show(btnShowReport, New Point(0, 0))
    End Sub

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowToday() As Boolean
        Get
            Return Me.TSMToday.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.TSMToday.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowInterval() As Boolean
        Get
            Return Me.TSMInterval.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.TSMInterval.Visible = value
        End Set
    End Property

    <System.ComponentModel.DefaultValue(True)> _
    Public Property ShowArchive() As Boolean
        Get
            Return Me.TSMArchive.Visible
        End Get
        Set(ByVal value As Boolean)
            Me.TSMArchive.Visible = value
        End Set
    End Property

    Private Sub TSMInLast2Years_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMInLast2Years.Click
        ' Setting Type may relabel the button with the Interval item's text through the shared
        ' handler; the next line then fixes the label.
        Type = ReporterOptionsV2.OptionType.Interval
        Me.btnShowReport.Text = "Interval"
        ' From the 29th of February, AddYears lands on the 28th.
        m_StartDate = Today.AddYears(-2)
        m_EndDate = Today
        RaiseEvent SelectionChanged(sender, e, m_Type)

        Call RaiseIntervalChangedEvent()
    End Sub

    Private Sub RaiseIntervalChangedEvent()
        ' Reads the public properties, so listeners get the dates just stored in the fields, with
        ' this control as sender.
        RaiseEvent IntervalChanged(Me, New System.EventArgs, StartDate, EndDate)
    End Sub

    Private Sub ClearSel(ByVal Sender As Object)
        ' The shared handler ignores items that become unchecked, so this raises no event.
        Me.TSMToday.Checked = False
        Me.TSMArchive.Checked = False
    End Sub

    Private Sub TSMInLastMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMInLastMonth.Click
        Type = ReporterOptionsV2.OptionType.Interval
        Me.btnShowReport.Text = "Interval"
        ClearSel(sender)

        ' AddMonths clamps the day: from the 31st into a 30-day month the start becomes the 30th.
        m_StartDate = Today.AddMonths(-1)
        m_EndDate = Today
        RaiseEvent SelectionChanged(sender, e, m_Type)
        Call RaiseIntervalChangedEvent()
    End Sub

    Private Sub TSMInLastWeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMInLastWeek.Click
        Type = ReporterOptionsV2.OptionType.Interval
        Me.btnShowReport.Text = "Interval"
        ClearSel(sender)

        ' Eight days back, so counting both ends the range spans nine days, for example the 12th
        ' through the 20th.
        m_StartDate = Today.AddDays(-8)
        m_EndDate = Today
        RaiseEvent SelectionChanged(sender, e, m_Type)
        Call RaiseIntervalChangedEvent()
    End Sub

    Private Sub TSMInLastYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMInLastYear.Click
        Type = ReporterOptionsV2.OptionType.Interval
        Me.btnShowReport.Text = "Interval"
        ClearSel(sender)

        m_StartDate = Today.AddYears(-1)
        m_EndDate = Today
        RaiseEvent SelectionChanged(sender, e, m_Type)
        Call RaiseIntervalChangedEvent()
    End Sub

    Private Sub TSMLast5Years_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMLast5Years.Click
        Type = ReporterOptionsV2.OptionType.Interval
        Me.btnShowReport.Text = "Interval"
        ClearSel(sender)

        m_StartDate = Today.AddYears(-5)
        m_EndDate = Today
        RaiseEvent SelectionChanged(sender, e, m_Type)
        Call RaiseIntervalChangedEvent()
    End Sub
End Class
