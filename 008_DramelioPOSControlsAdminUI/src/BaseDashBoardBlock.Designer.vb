<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BaseDashBoardBlock
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTitle = New Dramelio.Controls.gLabel()
        Me.pnlZoom = New System.Windows.Forms.Panel()
        Me.btnRefresh = New Dramelio.Controls.gButton()
        Me.pcZoom = New Dramelio.Controls.gButton()
        Me.lblModifiy = New System.Windows.Forms.Label()
        Me.modifiyMnu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CurrentBusinessDayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastMonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Last6MonthToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LsatYearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Last2YearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Last5YearsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllTimesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblMaxReturn = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.pnlZoom.SuspendLayout()
        Me.modifiyMnu.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 75.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTitle, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.pnlZoom, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(492, 308)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTitle, 2)
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.RenderType = Dramelio.Controls.ButtonRenderType.WindowsThemeMode
        Me.lblTitle.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(248, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(248, Byte), Integer))}
        Me.lblTitle.Parameters.Colors.BorderColor = System.Drawing.Color.SlateGray
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.lblTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Navy
        Me.lblTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.Location = New System.Drawing.Point(3, 0)
        Me.lblTitle.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(2, 2, 2, 0)
        Me.lblTitle.Size = New System.Drawing.Size(486, 29)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.UseCompatibleTextRendering = True
        '
        'pnlZoom
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.pnlZoom, 2)
        Me.pnlZoom.Controls.Add(Me.btnRefresh)
        Me.pnlZoom.Controls.Add(Me.pcZoom)
        Me.pnlZoom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlZoom.Location = New System.Drawing.Point(0, 287)
        Me.pnlZoom.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlZoom.Name = "pnlZoom"
        Me.pnlZoom.Size = New System.Drawing.Size(492, 21)
        Me.pnlZoom.TabIndex = 8
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.LightGray
        Me.btnRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRefresh.RenderType = Dramelio.Controls.ButtonRenderType.WindowsThemeMode
        Me.btnRefresh.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnRefresh.Parameters.Colors.BorderColor = System.Drawing.Color.Black
        Me.btnRefresh.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.DarkGray
        Me.btnRefresh.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.Color.Black
        Me.btnRefresh.Location = New System.Drawing.Point(388, 0)
        Me.btnRefresh.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Padding = New System.Windows.Forms.Padding(0)
        Me.btnRefresh.Size = New System.Drawing.Size(52, 21)
        Me.btnRefresh.TabIndex = 10
        '
        'pcZoom
        '
        Me.pcZoom.BackColor = System.Drawing.Color.LightGray
        Me.pcZoom.Dock = System.Windows.Forms.DockStyle.Right
        Me.pcZoom.RenderType = Dramelio.Controls.ButtonRenderType.WindowsThemeMode
        Me.pcZoom.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.pcZoom.Parameters.Colors.BorderColor = System.Drawing.Color.Black
        Me.pcZoom.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.DarkGray
        Me.pcZoom.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.AliceBlue, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.pcZoom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pcZoom.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcZoom.ForeColor = System.Drawing.Color.Black
        Me.pcZoom.Image = My.Resources.Resources.Zoom_In
        Me.pcZoom.Location = New System.Drawing.Point(440, 0)
        Me.pcZoom.MinimumSize = New System.Drawing.Size(0, 0)
        Me.pcZoom.Name = "pcZoom"
        Me.pcZoom.Padding = New System.Windows.Forms.Padding(0)
        Me.pcZoom.Size = New System.Drawing.Size(52, 21)
        Me.pcZoom.TabIndex = 9
        '
        'lblModifiy
        '
        Me.lblModifiy.AutoSize = True
        Me.lblModifiy.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModifiy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblModifiy.Location = New System.Drawing.Point(403, 10)
        Me.lblModifiy.Name = "lblModifiy"
        Me.lblModifiy.Size = New System.Drawing.Size(80, 13)
        Me.lblModifiy.TabIndex = 3
        Me.lblModifiy.Text = "Mofifiy Interval"
        '
        'modifiyMnu
        '
        Me.modifiyMnu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentBusinessDayToolStripMenuItem, Me.LastWeekToolStripMenuItem, Me.LastMonthToolStripMenuItem, Me.Last6MonthToolStripMenuItem, Me.LsatYearToolStripMenuItem, Me.Last2YearToolStripMenuItem, Me.Last5YearsToolStripMenuItem, Me.AllTimesToolStripMenuItem})
        Me.modifiyMnu.Name = "modifiyMnu"
        Me.modifiyMnu.Size = New System.Drawing.Size(186, 180)
        '
        'CurrentBusinessDayToolStripMenuItem
        '
        Me.CurrentBusinessDayToolStripMenuItem.Name = "CurrentBusinessDayToolStripMenuItem"
        Me.CurrentBusinessDayToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CurrentBusinessDayToolStripMenuItem.Tag = "0"
        Me.CurrentBusinessDayToolStripMenuItem.Text = "Current Business Day"
        '
        'LastWeekToolStripMenuItem
        '
        Me.LastWeekToolStripMenuItem.Name = "LastWeekToolStripMenuItem"
        Me.LastWeekToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.LastWeekToolStripMenuItem.Tag = "1"
        Me.LastWeekToolStripMenuItem.Text = "Last Week"
        '
        'LastMonthToolStripMenuItem
        '
        Me.LastMonthToolStripMenuItem.Name = "LastMonthToolStripMenuItem"
        Me.LastMonthToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.LastMonthToolStripMenuItem.Tag = "2"
        Me.LastMonthToolStripMenuItem.Text = "Last Month"
        '
        'Last6MonthToolStripMenuItem
        '
        Me.Last6MonthToolStripMenuItem.Name = "Last6MonthToolStripMenuItem"
        Me.Last6MonthToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.Last6MonthToolStripMenuItem.Tag = "3"
        Me.Last6MonthToolStripMenuItem.Text = "Last 6 Months"
        '
        'LsatYearToolStripMenuItem
        '
        Me.LsatYearToolStripMenuItem.Name = "LsatYearToolStripMenuItem"
        Me.LsatYearToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.LsatYearToolStripMenuItem.Tag = "4"
        Me.LsatYearToolStripMenuItem.Text = "Lsat Year"
        '
        'Last2YearToolStripMenuItem
        '
        Me.Last2YearToolStripMenuItem.Name = "Last2YearToolStripMenuItem"
        Me.Last2YearToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.Last2YearToolStripMenuItem.Tag = "5"
        Me.Last2YearToolStripMenuItem.Text = "Last 2 Years"
        '
        'Last5YearsToolStripMenuItem
        '
        Me.Last5YearsToolStripMenuItem.Name = "Last5YearsToolStripMenuItem"
        Me.Last5YearsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.Last5YearsToolStripMenuItem.Tag = "6"
        Me.Last5YearsToolStripMenuItem.Text = "Last 5 Years"
        '
        'AllTimesToolStripMenuItem
        '
        Me.AllTimesToolStripMenuItem.Name = "AllTimesToolStripMenuItem"
        Me.AllTimesToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.AllTimesToolStripMenuItem.Tag = "7"
        Me.AllTimesToolStripMenuItem.Text = "All Times"
        '
        'lblMaxReturn
        '
        Me.lblMaxReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(238, Byte), Integer), CType(CType(243, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.lblMaxReturn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lblMaxReturn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMaxReturn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxReturn.FormattingEnabled = True
        Me.lblMaxReturn.Items.AddRange(New Object() {"10", "50", "100", "150", "Unlimited"})
        Me.lblMaxReturn.Location = New System.Drawing.Point(0, 0)
        Me.lblMaxReturn.Name = "lblMaxReturn"
        Me.lblMaxReturn.Size = New System.Drawing.Size(52, 21)
        Me.lblMaxReturn.TabIndex = 6
        '
        'BaseDashBoardBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.Controls.Add(Me.lblMaxReturn)
        Me.Controls.Add(Me.lblModifiy)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "BaseDashBoardBlock"
        Me.Size = New System.Drawing.Size(492, 308)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlZoom.ResumeLayout(False)
        Me.modifiyMnu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTitle As Dramelio.Controls.gLabel
    Friend WithEvents lblModifiy As System.Windows.Forms.Label
    Friend WithEvents modifiyMnu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CurrentBusinessDayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastMonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Last6MonthToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LsatYearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Last2YearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Last5YearsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllTimesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblMaxReturn As System.Windows.Forms.ComboBox
    Friend WithEvents pnlZoom As System.Windows.Forms.Panel
    Friend WithEvents pcZoom As Dramelio.Controls.gButton
    Friend WithEvents btnRefresh As Dramelio.Controls.gButton

End Class
