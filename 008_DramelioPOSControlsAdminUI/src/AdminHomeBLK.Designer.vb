<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AdminHomeBLK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AdminHomeBLK))
        Me.btnCloseDay = New Dramelio.Controls.gButton()
        Me.AhDetailReprtBLK1 = New Dramelio.POS.Controls.Admin.UI.AHDetailReprtBLK()
        Me.DashBoardBlock1 = New Dramelio.POS.Controls.Admin.UI.DashBoardBlock()
        Me.BestSellingOptions = New Dramelio.POS.UI.ReporterOptions()
        Me.FlatTabControl1 = New Dramelio.Controls.Containers.FlatTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.AhEmployeeBlk1 = New Dramelio.POS.Controls.Admin.UI.AHEmployeeBlk()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.FlatTabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCloseDay
        '
        Me.btnCloseDay.BackColor = System.Drawing.Color.LightGray
        Me.btnCloseDay.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnCloseDay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseDay.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseDay.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCloseDay.Image = CType(resources.GetObject("btnCloseDay.Image"), System.Drawing.Image)
        Me.btnCloseDay.Location = New System.Drawing.Point(3, 512)
        Me.btnCloseDay.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCloseDay.Name = "btnCloseDay"
        Me.btnCloseDay.Padding = New System.Windows.Forms.Padding(1)
        Me.btnCloseDay.Parameters.BorderWidth = 2.0!
        Me.btnCloseDay.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnCloseDay.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnCloseDay.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCloseDay.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.MacOS
        Me.btnCloseDay.Parameters.FocusColors.BackColors = Nothing
        Me.btnCloseDay.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnCloseDay.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnCloseDay.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnCloseDay.Parameters.UseCompatibletextRendering = True
        Me.btnCloseDay.Parameters.UseMouseDownEffect = True
        Me.btnCloseDay.RenderType = Dramelio.Controls.ButtonRenderType.MacOS
        Me.btnCloseDay.Size = New System.Drawing.Size(873, 39)
        Me.btnCloseDay.TabIndex = 4
        Me.btnCloseDay.Text = " End Of Day"
        Me.btnCloseDay.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AhDetailReprtBLK1
        '
        Me.AhDetailReprtBLK1.BackColor = System.Drawing.Color.SlateGray
        Me.AhDetailReprtBLK1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AhDetailReprtBLK1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AhDetailReprtBLK1.Location = New System.Drawing.Point(3, 3)
        Me.AhDetailReprtBLK1.Name = "AhDetailReprtBLK1"
        Me.AhDetailReprtBLK1.Size = New System.Drawing.Size(873, 509)
        Me.AhDetailReprtBLK1.TabIndex = 1
        '
        'DashBoardBlock1
        '
        Me.DashBoardBlock1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.DashBoardBlock1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DashBoardBlock1.Location = New System.Drawing.Point(-179, -12)
        Me.DashBoardBlock1.Name = "DashBoardBlock1"
        Me.DashBoardBlock1.Size = New System.Drawing.Size(881, 543)
        Me.DashBoardBlock1.TabIndex = 0
        Me.DashBoardBlock1.Dock = DockStyle.Fill
        '
        'BestSellingOptions
        '
        Me.BestSellingOptions.Chart = Nothing
        Me.BestSellingOptions.ChartProv = Nothing
        Me.BestSellingOptions.CurrentView = Dramelio.POS.UI.ReporterOptions.ReportView.Embedded
        Me.BestSellingOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BestSellingOptions.EndDate = New Date(2008, 9, 27, 23, 59, 59, 0)
        Me.BestSellingOptions.Grid = Nothing
        Me.BestSellingOptions.GroupDateType = Dramelio.Reminders.DateFrequentlyType.none
        Me.BestSellingOptions.IsDocked = True
        Me.BestSellingOptions.Location = New System.Drawing.Point(3, 2)
        Me.BestSellingOptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BestSellingOptions.MaxReturn = 10
        Me.BestSellingOptions.Name = "BestSellingOptions"
        Me.BestSellingOptions.ShowArchiveOption = True
        Me.BestSellingOptions.ShowChart = False
        Me.BestSellingOptions.ShowGrouping = False
        Me.BestSellingOptions.ShowInterval = True
        Me.BestSellingOptions.ShowMaxReturn = True
        Me.BestSellingOptions.ShowTodayOption = True
        Me.BestSellingOptions.Size = New System.Drawing.Size(585, 59)
        Me.BestSellingOptions.StartDate = New Date(2008, 9, 27, 0, 0, 0, 0)
        Me.BestSellingOptions.TabIndex = 11
        Me.BestSellingOptions.TableBaackColor = System.Drawing.Color.Linen
        Me.BestSellingOptions.Type = Dramelio.POS.UI.ReporterOptions.OptionType.None
        Me.BestSellingOptions.UseButton = False
        '
        'FlatTabControl1
        '
        Me.FlatTabControl1.Controls.Add(Me.TabPage1)
        Me.FlatTabControl1.Controls.Add(Me.TabPage2)
        Me.FlatTabControl1.Controls.Add(Me.TabPage3)
        Me.FlatTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlatTabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlatTabControl1.ItemSize = New System.Drawing.Size(95, 33)
        Me.FlatTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.FlatTabControl1.myBackColor = System.Drawing.Color.SlateGray
        Me.FlatTabControl1.Name = "FlatTabControl1"
        Me.FlatTabControl1.SelectedIndex = 0
        Me.FlatTabControl1.Size = New System.Drawing.Size(887, 595)
        Me.FlatTabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.AhDetailReprtBLK1)
        Me.TabPage1.Controls.Add(Me.btnCloseDay)
        Me.TabPage1.ForeColor = System.Drawing.Color.White
        Me.TabPage1.Location = New System.Drawing.Point(4, 37)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(879, 554)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Quick Report"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DarkSlateGray
        Me.TabPage2.Controls.Add(Me.AhEmployeeBlk1)
        Me.TabPage2.ForeColor = System.Drawing.Color.White
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(879, 566)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Employee"
        '
        'AhEmployeeBlk1
        '
        Me.AhEmployeeBlk1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AhEmployeeBlk1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AhEmployeeBlk1.Location = New System.Drawing.Point(3, 3)
        Me.AhEmployeeBlk1.Margin = New System.Windows.Forms.Padding(1)
        Me.AhEmployeeBlk1.Name = "AhEmployeeBlk1"
        Me.AhEmployeeBlk1.Size = New System.Drawing.Size(405, 259)
        Me.AhEmployeeBlk1.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.DimGray
        Me.TabPage3.Controls.Add(Me.DashBoardBlock1)
        Me.TabPage3.ForeColor = System.Drawing.Color.White
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(879, 566)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dash Board"
        '
        'AdminHomeBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.FlatTabControl1)
        Me.Name = "AdminHomeBLK"
        Me.Size = New System.Drawing.Size(887, 595)
        Me.FlatTabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BestSellingOptions As Dramelio.POS.UI.ReporterOptions
    Friend WithEvents btnCloseDay As Dramelio.Controls.gButton
    Friend WithEvents DashBoardBlock1 As Dramelio.POS.Controls.Admin.UI.DashBoardBlock
    Friend WithEvents AhDetailReprtBLK1 As Dramelio.POS.Controls.Admin.UI.AHDetailReprtBLK
    Friend WithEvents FlatTabControl1 As Dramelio.Controls.Containers.FlatTabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents AhEmployeeBlk1 As Dramelio.POS.Controls.Admin.UI.AHEmployeeBlk

End Class
