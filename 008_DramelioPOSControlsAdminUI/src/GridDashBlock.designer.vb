<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GridDashBlock
    Inherits BaseDashBoardBlock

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.myGrid = New Dramelio.POS.UI.POSDataGrid()
        Me.Panel1.SuspendLayout()
        CType(Me.myGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.myGrid)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(484, 250)
        Me.Panel1.TabIndex = 1
        '
        'myGrid
        '
        Me.myGrid.AllowUserToAddRows = False
        Me.myGrid.AllowUserToDeleteRows = False
        Me.myGrid.AllowUserToResizeColumns = False
        Me.myGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.myGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.myGrid.BackgroundColor = System.Drawing.Color.White
        Me.myGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.myGrid.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.myGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.myGrid.ColumnHeadersHeight = 25
        Me.myGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.myGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.myGrid.Location = New System.Drawing.Point(0, 0)
        Me.myGrid.MultiSelect = False
        Me.myGrid.Name = "myGrid"
        Me.myGrid.PrintingHeader = Nothing
        Me.myGrid.ReadOnly = True
        Me.myGrid.RowHeadersVisible = False
        Me.myGrid.RowTemplate.Height = 28
        Me.myGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.myGrid.Size = New System.Drawing.Size(484, 250)
        Me.myGrid.TabIndex = 1
        Me.myGrid.ThemeObjectKey = Nothing
        '
        'GridDashBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MyPanel = Me.Panel1
        Me.Name = "GridDashBlock"
        Me.TitleText = "Best Selling Items"
        Me.Panel1.ResumeLayout(False)
        CType(Me.myGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents myGrid As Dramelio.POS.UI.POSDataGrid

End Class
