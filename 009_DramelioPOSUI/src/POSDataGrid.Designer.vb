<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POSDataGrid

    Friend WithEvents btnDo As POSButton
    Friend WithEvents btnUp As POSButton
    Friend WithEvents m_DeleteItemCln As DataGridViewImageColumn

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POSDataGrid))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnDo = New POSButton()
        Me.btnUp = New POSButton()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnDo
        '
        Me.btnDo.AutoSize = True
        Me.btnDo.BackColor = System.Drawing.Color.Transparent
        Me.btnDo.BackgroundImage = CType(resources.GetObject("btnDo.BackgroundImage"), System.Drawing.Image)
        Me.btnDo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDo.ForeColor = System.Drawing.Color.White
        Me.btnDo.Location = New System.Drawing.Point(100, 208)
        Me.btnDo.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDo.Name = "btnDo"
        Me.btnDo.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.btnDo.Size = New System.Drawing.Size(80, 55)
        Me.btnDo.TabIndex = 12
        Me.btnDo.Visible = False
        '
        'btnUp
        '
        Me.btnUp.AutoSize = True
        Me.btnUp.BackColor = System.Drawing.Color.Transparent
        Me.btnUp.BackgroundImage = CType(resources.GetObject("btnUp.BackgroundImage"), System.Drawing.Image)
        Me.btnUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUp.ForeColor = System.Drawing.Color.White
        Me.btnUp.Location = New System.Drawing.Point(1, 208)
        Me.btnUp.Margin = New System.Windows.Forms.Padding(1)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.btnUp.Size = New System.Drawing.Size(80, 55)
        Me.btnUp.TabIndex = 13
        Me.btnUp.Visible = False
        '
        'POSDataGrid
        '
        Me.AllowUserToAddRows = False
        Me.AllowUserToDeleteRows = False
        Me.AllowUserToResizeColumns = False
        Me.AllowUserToResizeRows = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle3
        Me.BackgroundColor = System.Drawing.Color.SlateGray
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.ColumnHeadersHeight = 30
        Me.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MultiSelect = False
        Me.ReadOnly = True
        Me.RowHeadersVisible = False
        Me.RowTemplate.Height = 28
        Me.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
