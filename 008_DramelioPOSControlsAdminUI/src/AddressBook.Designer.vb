<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddressBook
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.gvBook = New Dramelio.POS.UI.POSDataGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtSearch = New Dramelio.POS.Controls.LabelTextBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.cboFilterBy = New Dramelio.POS.Controls.LabelComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.gvBook, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.gvBook, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 21.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(628, 400)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'gvBook
        '
        Me.gvBook.AllowUserToAddRows = False
        Me.gvBook.AllowUserToDeleteRows = False
        Me.gvBook.AllowUserToResizeColumns = False
        Me.gvBook.AllowUserToResizeRows = False
        Me.gvBook.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.gvBook.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvBook.ColumnHeadersHeight = 25
        Me.gvBook.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvBook.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvBook.GAStyle = Dramelio.POS.UI.POSDataGrid.GaDataGridTemplateType.LightGreyBlue
        Me.gvBook.IsLoadingMode = False
        Me.gvBook.Location = New System.Drawing.Point(1, 22)
        Me.gvBook.Margin = New System.Windows.Forms.Padding(1)
        Me.gvBook.MultiSelect = False
        Me.gvBook.Name = "gvBook"
        Me.gvBook.PrintingHeader = Nothing
        Me.gvBook.ReadOnly = True
        Me.gvBook.RowHeadersVisible = False
        Me.gvBook.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvBook.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.gvBook.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Maroon
        Me.gvBook.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.gvBook.RowTemplate.Height = 28
        Me.gvBook.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvBook.ShowUpDownArrow = False
        Me.gvBook.Size = New System.Drawing.Size(626, 377)
        Me.gvBook.TabIndex = 0
        Me.gvBook.ThemeObjectKey = Nothing
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.cboFilterBy)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(628, 21)
        Me.Panel1.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtSearch)
        Me.Panel2.Controls.Add(Me.cboType)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(338, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(290, 21)
        Me.Panel2.TabIndex = 3
        '
        'txtSearch
        '
        Me.txtSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtSearch.ForeColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(-6, 0)
        Me.txtSearch.Margin = New System.Windows.Forms.Padding(0)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtSearch.Size = New System.Drawing.Size(177, 21)
        Me.txtSearch.TabIndex = 6
        Me.txtSearch.Title = "Search:"
        Me.txtSearch.OpenKeybaordOnFocus = True
        Me.txtSearch.TitleWidth = 60
        '
        'cboType
        '
        Me.cboType.Dock = System.Windows.Forms.DockStyle.Right
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"By Name", "By (Phone or Fax)", "By Address", "By Email"})
        Me.cboType.Location = New System.Drawing.Point(171, 0)
        Me.cboType.Margin = New System.Windows.Forms.Padding(0, 3, 0, 5)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(119, 21)
        Me.cboType.TabIndex = 5
        '
        'cboFilterBy
        '
        Me.cboFilterBy.Dock = System.Windows.Forms.DockStyle.Left
        Me.cboFilterBy.ForeColor = System.Drawing.Color.White
        Me.cboFilterBy.Location = New System.Drawing.Point(0, 0)
        Me.cboFilterBy.Margin = New System.Windows.Forms.Padding(1)
        Me.cboFilterBy.Name = "cboFilterBy"
        Me.cboFilterBy.Size = New System.Drawing.Size(252, 21)
        Me.cboFilterBy.TabIndex = 2
        Me.cboFilterBy.Title = "Filter By Type:"
        Me.cboFilterBy.TitleWidth = 90
        '
        'AddressBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AddressBook"
        Me.ShowCalc = False
        Me.TitleText = "Address Book"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.gvBook, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gvBook As Dramelio.POS.UI.POSDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cboFilterBy As Dramelio.POS.Controls.LabelComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtSearch As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox

End Class
