<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DashBoardBlock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DashBoardBlock))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ChartDashBlock2 = New Dramelio.POS.Controls.Admin.UI.ChartDashBlock()
        Dim ChartDashBlock3 As Dramelio.POS.Controls.Admin.UI.ChartDashBlock = New Dramelio.POS.Controls.Admin.UI.ChartDashBlock()
        Dim ChartDashBlock1 As Dramelio.POS.Controls.Admin.UI.ChartDashBlock = New Dramelio.POS.Controls.Admin.UI.ChartDashBlock()
        Dim GridDashBlock11 As Dramelio.POS.Controls.Admin.UI.GridDashBlock = New Dramelio.POS.Controls.Admin.UI.GridDashBlock()
        Dim GridDashBlock2 As Dramelio.POS.Controls.Admin.UI.GridDashBlock = New Dramelio.POS.Controls.Admin.UI.GridDashBlock()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.96427!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.2604!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.82276!))
        Me.TableLayoutPanel1.Controls.Add(ChartDashBlock3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ChartDashBlock2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(ChartDashBlock1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(GridDashBlock11, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(GridDashBlock2, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.4985!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.5015!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(914, 643)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'ChartDashBlock3
        '
        ChartDashBlock3.BackColor = System.Drawing.Color.Gainsboro
        ChartDashBlock3.ColorStyle = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashColorStyle.Yellow
        ChartDashBlock3.Dock = System.Windows.Forms.DockStyle.Fill
        ChartDashBlock3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartDashBlock3.Location = New System.Drawing.Point(1, 312)
        ChartDashBlock3.Margin = New System.Windows.Forms.Padding(1)
        ChartDashBlock3.Name = "ChartDashBlock3"
        ChartDashBlock3.Size = New System.Drawing.Size(308, 330)
        ChartDashBlock3.TabIndex = 10
        ChartDashBlock3.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.BestSellingEmployees
        ChartDashBlock3.TitleText = "Best Selling Employees"
        '
        'ChartDashBlock2
        '
        Me.ChartDashBlock2.BackColor = System.Drawing.Color.Gainsboro
        Me.TableLayoutPanel1.SetColumnSpan(Me.ChartDashBlock2, 2)
        Me.ChartDashBlock2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartDashBlock2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChartDashBlock2.Location = New System.Drawing.Point(311, 312)
        Me.ChartDashBlock2.Margin = New System.Windows.Forms.Padding(1)
        Me.ChartDashBlock2.MaxReturn = 11
        Me.ChartDashBlock2.Name = "ChartDashBlock2"
        Me.ChartDashBlock2.Size = New System.Drawing.Size(602, 330)
        Me.ChartDashBlock2.TabIndex = 9
        Me.ChartDashBlock2.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.SalesOverTime
        Me.ChartDashBlock2.TitleText = "Sales Over Time"
        '
        'ChartDashBlock1
        '
        ChartDashBlock1.BackColor = System.Drawing.Color.Gainsboro
        ChartDashBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        ChartDashBlock1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartDashBlock1.Location = New System.Drawing.Point(311, 1)
        ChartDashBlock1.Margin = New System.Windows.Forms.Padding(1)
        ChartDashBlock1.Name = "ChartDashBlock1"
        ChartDashBlock1.Size = New System.Drawing.Size(301, 309)
        ChartDashBlock1.TabIndex = 7
        ChartDashBlock1.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.BestSellingCategories
        ChartDashBlock1.TitleText = "Best Selling Categories"
        '
        'GridDashBlock11
        '
        GridDashBlock11.BackColor = System.Drawing.Color.Gainsboro
        GridDashBlock11.ColorStyle = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashColorStyle.Yellow
        GridDashBlock11.Dock = System.Windows.Forms.DockStyle.Fill
        GridDashBlock11.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridDashBlock11.Location = New System.Drawing.Point(1, 1)
        GridDashBlock11.Margin = New System.Windows.Forms.Padding(1)
        GridDashBlock11.Name = "GridDashBlock11"
        GridDashBlock11.Size = New System.Drawing.Size(308, 309)
        GridDashBlock11.TabIndex = 6
        GridDashBlock11.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.SalesSummary
        GridDashBlock11.TitleText = "Sales Summary"
        '
        'GridDashBlock2
        '
        GridDashBlock2.BackColor = System.Drawing.Color.Gainsboro
        GridDashBlock2.Dock = System.Windows.Forms.DockStyle.Fill
        GridDashBlock2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridDashBlock2.Location = New System.Drawing.Point(614, 1)
        GridDashBlock2.Margin = New System.Windows.Forms.Padding(1)
        GridDashBlock2.MaxReturn = 8
        GridDashBlock2.Name = "GridDashBlock2"
        GridDashBlock2.Size = New System.Drawing.Size(299, 309)
        GridDashBlock2.TabIndex = 2
        GridDashBlock2.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.BestSellingItems
        GridDashBlock2.TitleText = "Best Selling Items"
        '
        'DashBoardBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DashBoardBlock"
        Me.Size = New System.Drawing.Size(914, 643)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChartDashBlock2 As Dramelio.POS.Controls.Admin.UI.ChartDashBlock

End Class
