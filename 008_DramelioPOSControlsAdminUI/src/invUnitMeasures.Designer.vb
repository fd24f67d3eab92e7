<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class invUnitMeasures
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.PosDataGrid1 = New Dramelio.POS.UI.POSDataGrid
        Me.UmBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnAddNew = New Dramelio.POS.UI.POSButton
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnitDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UnitMeaserTypeName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BaseUnitCountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.StatusDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UmBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PosDataGrid1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(714, 428)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PosDataGrid1
        '
        Me.PosDataGrid1.AllowUserToAddRows = False
        Me.PosDataGrid1.AllowUserToDeleteRows = False
        Me.PosDataGrid1.AllowUserToResizeColumns = False
        Me.PosDataGrid1.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PosDataGrid1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.PosDataGrid1.AutoGenerateColumns = False
        Me.PosDataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.PosDataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PosDataGrid1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.PosDataGrid1.ColumnHeadersHeight = 30
        Me.PosDataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.PosDataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.UnitDataGridViewTextBoxColumn, Me.UnitMeaserTypeName, Me.BaseUnitCountDataGridViewTextBoxColumn, Me.StatusDataGridViewTextBoxColumn})
        Me.PosDataGrid1.DataSource = Me.UmBindingSource
        Me.PosDataGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosDataGrid1.Location = New System.Drawing.Point(3, 33)
        Me.PosDataGrid1.MultiSelect = False
        Me.PosDataGrid1.Name = "PosDataGrid1"
        Me.PosDataGrid1.PrintingHeader = Nothing
        Me.PosDataGrid1.ReadOnly = True
        Me.PosDataGrid1.RowHeadersVisible = False
        Me.PosDataGrid1.RowTemplate.Height = 28
        Me.PosDataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PosDataGrid1.Size = New System.Drawing.Size(708, 392)
        Me.PosDataGrid1.TabIndex = 1
        Me.PosDataGrid1.ThemeObjectKey = Nothing
        '
        'UmBindingSource
        '
        Me.UmBindingSource.DataSource = GetType(Dramelio.Inventory.UnitMeasures)
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnAddNew)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(712, 28)
        Me.Panel1.TabIndex = 2
        '
        'btnAddNew
        '
        Me.btnAddNew.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddNew.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnAddNew.FadeApperance.BackColor = System.Drawing.Color.Gainsboro
        Me.btnAddNew.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Gainsboro
        Me.btnAddNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnAddNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.FadeApperance.TextStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAddNew.Location = New System.Drawing.Point(575, 0)
        Me.btnAddNew.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddNew.Name = "btnAddNew"
        Me.btnAddNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddNew.Size = New System.Drawing.Size(137, 28)
        Me.btnAddNew.TabIndex = 1
        Me.btnAddNew.Text = "Add New "
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UnitDataGridViewTextBoxColumn
        '
        Me.UnitDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.UnitDataGridViewTextBoxColumn.DataPropertyName = "Unit"
        Me.UnitDataGridViewTextBoxColumn.HeaderText = "Unit"
        Me.UnitDataGridViewTextBoxColumn.Name = "UnitDataGridViewTextBoxColumn"
        Me.UnitDataGridViewTextBoxColumn.ReadOnly = True
        Me.UnitDataGridViewTextBoxColumn.Width = 51
        '
        'UnitMeaserTypeName
        '
        Me.UnitMeaserTypeName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.UnitMeaserTypeName.DataPropertyName = "UnitMeaserTypeName"
        Me.UnitMeaserTypeName.HeaderText = ""
        Me.UnitMeaserTypeName.Name = "UnitMeaserTypeName"
        Me.UnitMeaserTypeName.ReadOnly = True
        Me.UnitMeaserTypeName.Width = 19
        '
        'BaseUnitCountDataGridViewTextBoxColumn
        '
        Me.BaseUnitCountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.BaseUnitCountDataGridViewTextBoxColumn.DataPropertyName = "BaseUnitCount"
        Me.BaseUnitCountDataGridViewTextBoxColumn.HeaderText = "BaseUnitCount"
        Me.BaseUnitCountDataGridViewTextBoxColumn.Name = "BaseUnitCountDataGridViewTextBoxColumn"
        Me.BaseUnitCountDataGridViewTextBoxColumn.ReadOnly = True
        Me.BaseUnitCountDataGridViewTextBoxColumn.Width = 103
        '
        'StatusDataGridViewTextBoxColumn
        '
        Me.StatusDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.StatusDataGridViewTextBoxColumn.DataPropertyName = "Status"
        Me.StatusDataGridViewTextBoxColumn.HeaderText = "Status"
        Me.StatusDataGridViewTextBoxColumn.Name = "StatusDataGridViewTextBoxColumn"
        Me.StatusDataGridViewTextBoxColumn.ReadOnly = True
        Me.StatusDataGridViewTextBoxColumn.Width = 62
        '
        'invUnitMeasures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "invUnitMeasures"
        Me.Size = New System.Drawing.Size(714, 428)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.PosDataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UmBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PosDataGrid1 As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAddNew As Dramelio.POS.UI.POSButton
    Friend WithEvents UmBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitMeaserTypeName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BaseUnitCountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
