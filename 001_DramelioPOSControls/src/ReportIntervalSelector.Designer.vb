<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportIntervalSelector
    Inherits System.Windows.Forms.UserControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnShowReport = New Dramelio.Controls.gButton
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(components)
        Me.TSMToday = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMInterval = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMInLastWeek = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMInLastMonth = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMInLastYear = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMInLast2Years = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMLast5Years = New System.Windows.Forms.ToolStripMenuItem
        Me.TSMArchive = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnShowReport
        '
        Me.btnShowReport.BackColor = System.Drawing.Color.Gainsboro
        Me.btnShowReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShowReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShowReport.Focusable = True
        Me.btnShowReport.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnShowReport.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShowReport.Location = New System.Drawing.Point(0, 0)
        Me.btnShowReport.Name = "btnShowReport"
        Me.btnShowReport.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnShowReport.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnShowReport.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnShowReport.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.VerticalEllipse
        Me.btnShowReport.Parameters.FocusColors.BackColors = Nothing
        Me.btnShowReport.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnShowReport.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnShowReport.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnShowReport.Parameters.UseCompatibletextRendering = True
        Me.btnShowReport.Parameters.UseMouseDownEffect = True
        Me.btnShowReport.RenderType = Dramelio.Controls.ButtonRenderType.doubleBorder
        Me.btnShowReport.Size = New System.Drawing.Size(128, 23)
        Me.btnShowReport.TabIndex = 12
        Me.btnShowReport.Text = "Today"
        Me.btnShowReport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMToday, Me.ToolStripSeparator1, Me.TSMInLastWeek, Me.TSMInLastMonth, Me.TSMInLastYear, Me.TSMInLast2Years, Me.TSMLast5Years, Me.ToolStripSeparator2, Me.TSMArchive})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(145, 82)
        '
        'TSMToday
        '
        Me.TSMToday.Checked = True
        Me.TSMToday.CheckOnClick = True
        Me.TSMToday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TSMToday.Name = "TSMToday"
        Me.TSMToday.Size = New System.Drawing.Size(144, 22)
        Me.TSMToday.Tag = "0"
        Me.TSMToday.Text = "Today"
        '
        'TSMInterval
        '
        Me.TSMInterval.CheckOnClick = True
        Me.TSMInterval.Name = "TSMInterval"
        Me.TSMInterval.Size = New System.Drawing.Size(144, 22)
        Me.TSMInterval.Tag = "1"
        Me.TSMInterval.Text = "Interval"
        '
        'TSMInLastWeek
        '
        Me.TSMInLastWeek.Name = "TSMInLastWeek"
        Me.TSMInLastWeek.Size = New System.Drawing.Size(135, 22)
        Me.TSMInLastWeek.Text = "Last Week"
        '
        'TSMInLastMonth
        '
        Me.TSMInLastMonth.Name = "TSMInLastMonth"
        Me.TSMInLastMonth.Size = New System.Drawing.Size(135, 22)
        Me.TSMInLastMonth.Text = "Last Month"
        '
        'TSMInLastYear
        '
        Me.TSMInLastYear.Name = "TSMInLastYear"
        Me.TSMInLastYear.Size = New System.Drawing.Size(135, 22)
        Me.TSMInLastYear.Text = "Last Year"
        '
        'TSMInLast2Years
        '
        Me.TSMInLast2Years.Name = "TSMInLast2Years"
        Me.TSMInLast2Years.Size = New System.Drawing.Size(135, 22)
        Me.TSMInLast2Years.Text = "Last 2 Years"
        '
        'TSMLast5Years
        '
        Me.TSMLast5Years.Name = "TSMLast5Years"
        Me.TSMLast5Years.Size = New System.Drawing.Size(135, 22)
        Me.TSMLast5Years.Text = "Last 5 Years"
        '
        'TSMArchive
        '
        Me.TSMArchive.CheckOnClick = True
        Me.TSMArchive.Name = "TSMArchive"
        Me.TSMArchive.Size = New System.Drawing.Size(144, 22)
        Me.TSMArchive.Tag = "2"
        Me.TSMArchive.Text = "Archived Day"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(141, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(141, 6)
        '
        'ReportIntervalSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnShowReport)
        Me.Name = "ReportIntervalSelector"
        Me.Size = New System.Drawing.Size(128, 23)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnShowReport As Dramelio.Controls.gButton
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TSMToday As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMInterval As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMInLastWeek As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMInLastMonth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMArchive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMInLastYear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMInLast2Years As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSMLast5Years As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
