<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompanyInfoBLK
    Inherits BaseAdminControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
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
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CompanyInfoBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.pgrid = New System.Windows.Forms.PropertyGrid
        Me.QBooksBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblall = New System.Windows.Forms.TableLayoutPanel
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.CompanyInfoBS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QBooksBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblall.SuspendLayout()
        Me.SuspendLayout()
        '
        'CompanyInfoBS
        '
        Me.CompanyInfoBS.DataSource = GetType(Dramelio.Common.AddressBook)
        '
        'pgrid
        '
        Me.pgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgrid.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pgrid.LargeButtons = True
        Me.pgrid.Location = New System.Drawing.Point(2, 2)
        Me.pgrid.Name = "pgrid"
        Me.pgrid.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.pgrid.Size = New System.Drawing.Size(567, 338)
        Me.pgrid.TabIndex = 22
        Me.pgrid.ToolbarVisible = False
        '
        'QBooksBS
        '
        Me.QBooksBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'tblall
        '
        Me.tblall.ColumnCount = 1
        Me.tblall.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblall.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblall.Controls.Add(Me.pgrid, 0, 0)
        Me.tblall.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tblall.Location = New System.Drawing.Point(0, 35)
        Me.tblall.Margin = New System.Windows.Forms.Padding(2)
        Me.tblall.Name = "tblall"
        Me.tblall.RowCount = 1
        Me.tblall.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblall.Size = New System.Drawing.Size(579, 369)
        Me.tblall.TabIndex = 3
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "theValue"
        Me.DataGridViewTextBoxColumn10.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "theValue2"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn11.HeaderText = "theValue2"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "theValue"
        Me.DataGridViewTextBoxColumn12.HeaderText = "theValue"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "theValue2"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn13.HeaderText = "theValue2"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        '
        'CompanyInfoBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "CompanyInfoBLK"
        Me.Size = New System.Drawing.Size(579, 404)
        Me.TitleText = "Preferences"
        Me.Controls.Add(Me.tblall)
        Me.Controls.SetChildIndex(Me.tblall, 0)
        CType(Me.CompanyInfoBS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QBooksBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblall.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CompanyInfoBS As System.Windows.Forms.BindingSource
    Friend WithEvents tblall As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents QBooksBS As System.Windows.Forms.BindingSource
    Friend WithEvents pgrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
