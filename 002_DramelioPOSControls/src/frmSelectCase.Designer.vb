<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectCase
    Inherits Dramelio.POS.UI.Forms.frmMaster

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.gvCases = New Dramelio.POS.UI.POSDataGrid
        Me.PersonName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TimeIn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.btnExit = New Dramelio.POS.UI.POSButton
        Me.btnNew = New Dramelio.POS.UI.POSButton
        Me.GuestCountDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NetTotalDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.POSOrderBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.gvCases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.POSOrderBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gvCases
        '
        Me.gvCases.AllowUserToAddRows = False
        Me.gvCases.AllowUserToDeleteRows = False
        Me.gvCases.AllowUserToResizeColumns = False
        Me.gvCases.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvCases.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvCases.AutoGenerateColumns = False
        Me.gvCases.BackgroundColor = System.Drawing.Color.DarkSlateGray
        Me.gvCases.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvCases.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvCases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvCases.ColumnHeadersVisible = False
        Me.gvCases.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GuestCountDataGridViewTextBoxColumn, Me.PersonName, Me.TableNameDataGridViewTextBoxColumn, Me.NetTotalDataGridViewTextBoxColumn, Me.TimeIn})
        Me.gvCases.DataSource = Me.POSOrderBindingSource
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.LightGreen
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvCases.DefaultCellStyle = DataGridViewCellStyle5
        Me.gvCases.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvCases.GridColor = System.Drawing.Color.PaleGreen
        Me.gvCases.IsLoadingMode = False
        Me.gvCases.Location = New System.Drawing.Point(0, 0)
        Me.gvCases.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.gvCases.MultiSelect = False
        Me.gvCases.Name = "gvCases"
        Me.gvCases.PrintingHeader = Nothing
        Me.gvCases.ReadOnly = True
        Me.gvCases.RowHeadersVisible = False
        Me.gvCases.RowTemplate.Height = 50
        Me.gvCases.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvCases.ShowEditingIcon = False
        Me.gvCases.ShowUpDownArrow = False
        Me.gvCases.Size = New System.Drawing.Size(776, 522)
        Me.gvCases.TabIndex = 0
        '
        'PersonName
        '
        Me.PersonName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.PersonName.DataPropertyName = "PersonReference"
        Me.PersonName.HeaderText = "PersonName"
        Me.PersonName.Name = "PersonName"
        Me.PersonName.ReadOnly = True
        '
        'TimeIn
        '
        Me.TimeIn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TimeIn.DataPropertyName = "TimeIn"
        DataGridViewCellStyle6.Format = "hh:mm"
        Me.TimeIn.DefaultCellStyle = DataGridViewCellStyle6
        Me.TimeIn.HeaderText = "TimeIn"
        Me.TimeIn.Name = "TimeIn"
        Me.TimeIn.ReadOnly = True
        Me.TimeIn.Width = 5
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gvCases)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnExit)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnNew)
        Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(0, 3, 1, 0)
        Me.SplitContainer1.Size = New System.Drawing.Size(884, 522)
        Me.SplitContainer1.SplitterDistance = 776
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.BackColor = System.Drawing.Color.MistyRose
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.ForeColor = System.Drawing.Color.Black
        Me.btnExit.BackColor = System.Drawing.Color.Bisque
        Me.btnExit.Image = My.Resources.Resources.Close_32
        Me.btnExit.Location = New System.Drawing.Point(0, 74)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(101, 80)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseDefaulttemplate = False
        '
        'btnNew
        '
        Me.btnNew.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNew.ForeColor = System.Drawing.Color.Black
        Me.btnNew.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnNew.Image = My.Resources.Resources.Add
        Me.btnNew.Location = New System.Drawing.Point(0, 3)
        Me.btnNew.Margin = New System.Windows.Forms.Padding(1, 1, 1, 1)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(101, 80)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "New"
        Me.btnNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNew.UseDefaulttemplate = False
        '
        'GuestCountDataGridViewTextBoxColumn
        '
        Me.GuestCountDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.GuestCountDataGridViewTextBoxColumn.DataPropertyName = "GuestCount"
        Me.GuestCountDataGridViewTextBoxColumn.HeaderText = "Guests"
        Me.GuestCountDataGridViewTextBoxColumn.Name = "GuestCountDataGridViewTextBoxColumn"
        Me.GuestCountDataGridViewTextBoxColumn.ReadOnly = True
        Me.GuestCountDataGridViewTextBoxColumn.Width = 5
        '
        'TableNameDataGridViewTextBoxColumn
        '
        Me.TableNameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.TableNameDataGridViewTextBoxColumn.DataPropertyName = "TableName"
        Me.TableNameDataGridViewTextBoxColumn.HeaderText = "TableName"
        Me.TableNameDataGridViewTextBoxColumn.Name = "TableNameDataGridViewTextBoxColumn"
        Me.TableNameDataGridViewTextBoxColumn.ReadOnly = True
        Me.TableNameDataGridViewTextBoxColumn.Width = 5
        '
        'NetTotalDataGridViewTextBoxColumn
        '
        Me.NetTotalDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.NetTotalDataGridViewTextBoxColumn.DataPropertyName = "NetTotal"
        Me.NetTotalDataGridViewTextBoxColumn.HeaderText = "NetTotal"
        Me.NetTotalDataGridViewTextBoxColumn.Name = "NetTotalDataGridViewTextBoxColumn"
        Me.NetTotalDataGridViewTextBoxColumn.ReadOnly = True
        Me.NetTotalDataGridViewTextBoxColumn.Width = 5
        '
        'POSOrderBindingSource
        '
        Me.POSOrderBindingSource.DataSource = GetType(Dramelio.POS.Tables.POSOrder)
        '
        'frmSelectCase
        '
        Me.AcceptButton = Me.btnNew
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkSlateGray
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(884, 522)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = New System.Drawing.Font("Arial", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.Name = "frmSelectCase"
        Me.Text = "frmSelectCase"
        CType(Me.gvCases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.POSOrderBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gvCases As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents POSOrderBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnNew As Dramelio.POS.UI.POSButton
    Friend WithEvents btnExit As Dramelio.POS.UI.POSButton
    Friend WithEvents GuestCountDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PersonName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetTotalDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TimeIn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
