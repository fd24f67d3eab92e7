<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MultiReportCenter
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MultiReportCenter))
        Me.tblBase = New System.Windows.Forms.TableLayoutPanel
        Me.rptOptions = New Dramelio.POS.UI.ReporterOptionsV2
        Me.flowLst = New System.Windows.Forms.FlowLayoutPanel
        Me.btnAddReport = New Dramelio.POS.UI.POSButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btnSavedList = New System.Windows.Forms.ToolStripDropDownButton
        Me.btnNewView = New System.Windows.Forms.ToolStripButton
        Me.btnSaveView = New System.Windows.Forms.ToolStripButton
        Me.btnDeleteView = New System.Windows.Forms.ToolStripButton
        Me.tblBase.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblBase
        '
        Me.tblBase.ColumnCount = 2
        Me.tblBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblBase.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.tblBase.Controls.Add(Me.rptOptions, 0, 1)
        Me.tblBase.Controls.Add(Me.flowLst, 0, 2)
        Me.tblBase.Controls.Add(Me.btnAddReport, 1, 1)
        Me.tblBase.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.tblBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblBase.Location = New System.Drawing.Point(0, 0)
        Me.tblBase.Margin = New System.Windows.Forms.Padding(1)
        Me.tblBase.Name = "tblBase"
        Me.tblBase.RowCount = 3
        Me.tblBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 55.0!))
        Me.tblBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 81.0!))
        Me.tblBase.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblBase.Size = New System.Drawing.Size(830, 539)
        Me.tblBase.TabIndex = 0
        '
        'rptOptions
        '
        Me.rptOptions.Chart = Nothing
        Me.rptOptions.ChartProv = Nothing
        Me.rptOptions.CurrentView = Dramelio.POS.UI.ReporterOptionsV2.ReportView.Transaction
        Me.rptOptions.DateCustomFormat = Nothing
        Me.rptOptions.DateFont = Nothing
        Me.rptOptions.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rptOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rptOptions.EndDate = New Date(2009, 7, 3, 23, 59, 59, 0)
        Me.rptOptions.Grid = Nothing
        Me.rptOptions.IsDocked = True
        Me.rptOptions.Location = New System.Drawing.Point(3, 28)
        Me.rptOptions.Name = "rptOptions"
        Me.rptOptions.ShowArchiveOption = True
        Me.rptOptions.ShowGrouping = True
        Me.rptOptions.ShowInterval = True
        Me.rptOptions.ShowPrint = True
        Me.rptOptions.ShowTodayOption = True
        Me.rptOptions.Size = New System.Drawing.Size(766, 49)
        Me.rptOptions.StartDate = New Date(2009, 7, 23, 0, 0, 0, 0)
        Me.rptOptions.TabIndex = 11
        Me.rptOptions.TableBaackColor = System.Drawing.Color.Linen
        Me.rptOptions.Type = Dramelio.POS.UI.ReporterOptionsV2.OptionType.Admin
        Me.rptOptions.UseButton = False
        '
        'flowLst
        '
        Me.tblBase.SetColumnSpan(Me.flowLst, 2)
        Me.flowLst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowLst.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.flowLst.Location = New System.Drawing.Point(1, 81)
        Me.flowLst.Margin = New System.Windows.Forms.Padding(1)
        Me.flowLst.Name = "flowLst"
        Me.flowLst.Size = New System.Drawing.Size(828, 457)
        Me.flowLst.TabIndex = 1
        '
        'btnAddReport
        '
        Me.btnAddReport.BackColor = System.Drawing.Color.LightGray
        Me.btnAddReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddReport.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.btnAddReport.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.btnAddReport.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnAddReport.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.btnAddReport.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.btnAddReport.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnAddReport.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnAddReport.FadeApperance.IsFaded = True
        Me.btnAddReport.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddReport.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.LightGray
        Me.btnAddReport.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.btnAddReport.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddReport.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddReport.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.AliceBlue
        Me.btnAddReport.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddReport.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnAddReport.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddReport.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnAddReport.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddReport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddReport.ForeColor = System.Drawing.Color.Black
        Me.btnAddReport.Location = New System.Drawing.Point(775, 25)
        Me.btnAddReport.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddReport.Name = "btnAddReport"
        Me.btnAddReport.Padding = New System.Windows.Forms.Padding(2)
        Me.btnAddReport.Size = New System.Drawing.Size(52, 55)
        Me.btnAddReport.TabIndex = 12
        Me.btnAddReport.Text = "Add Report"
        '
        'ToolStrip1
        '
        Me.tblBase.SetColumnSpan(Me.ToolStrip1, 2)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnSavedList, Me.btnNewView, Me.btnSaveView, Me.btnDeleteView})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(830, 25)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnSavedList
        '
        Me.btnSavedList.ForeColor = System.Drawing.Color.Black
        Me.btnSavedList.Image = CType(resources.GetObject("btnSavedList.Image"), System.Drawing.Image)
        Me.btnSavedList.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSavedList.Name = "btnSavedList"
        Me.btnSavedList.Size = New System.Drawing.Size(152, 22)
        Me.btnSavedList.Text = "Current View: Custom"
        '
        'btnNewView
        '
        Me.btnNewView.ForeColor = System.Drawing.Color.Black
        Me.btnNewView.Image = CType(resources.GetObject("btnNewView.Image"), System.Drawing.Image)
        Me.btnNewView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnNewView.Name = "btnNewView"
        Me.btnNewView.Size = New System.Drawing.Size(79, 22)
        Me.btnNewView.Text = "New View"
        '
        'btnSaveView
        '
        Me.btnSaveView.ForeColor = System.Drawing.Color.Black
        Me.btnSaveView.Image = CType(resources.GetObject("btnSaveView.Image"), System.Drawing.Image)
        Me.btnSaveView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveView.Name = "btnSaveView"
        Me.btnSaveView.Size = New System.Drawing.Size(79, 22)
        Me.btnSaveView.Text = "Save View"
        '
        'btnDeleteView
        '
        Me.btnDeleteView.ForeColor = System.Drawing.Color.Black
        Me.btnDeleteView.Image = CType(resources.GetObject("btnDeleteView.Image"), System.Drawing.Image)
        Me.btnDeleteView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnDeleteView.Name = "btnDeleteView"
        Me.btnDeleteView.Size = New System.Drawing.Size(88, 22)
        Me.btnDeleteView.Text = "Delete View"
        '
        'MultiReportCenter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblBase)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "MultiReportCenter"
        Me.Size = New System.Drawing.Size(830, 539)
        Me.Controls.SetChildIndex(Me.tblBase, 0)
        Me.tblBase.ResumeLayout(False)
        Me.tblBase.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblBase As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rptOptions As Dramelio.POS.UI.ReporterOptionsV2
    Friend WithEvents flowLst As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnAddReport As Dramelio.POS.UI.POSButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnSavedList As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btnSaveView As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDeleteView As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnNewView As System.Windows.Forms.ToolStripButton

End Class
