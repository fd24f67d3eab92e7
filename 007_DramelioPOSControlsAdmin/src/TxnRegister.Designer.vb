<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TxnRegister
    Inherits Dramelio.POS.UI.Forms.BaseControl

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ReporterOptionsV21 = New Dramelio.POS.UI.ReporterOptionsV2
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.TxnEntryBlock1 = New Dramelio.POS.Controls.Admin.TxnEntryBlock
        Me.gvTxns = New Dramelio.POS.UI.POSDataGrid
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ReporterOptionsV21, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(774, 333)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ReporterOptionsV21
        '
        Me.ReporterOptionsV21.Chart = Nothing
        Me.ReporterOptionsV21.ChartProv = Nothing
        Me.ReporterOptionsV21.CurrentView = Dramelio.POS.UI.ReporterOptionsV2.ReportView.Table
        Me.ReporterOptionsV21.DateCustomFormat = Nothing
        Me.ReporterOptionsV21.DateFont = Nothing
        Me.ReporterOptionsV21.DateFormat = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ReporterOptionsV21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ReporterOptionsV21.EndDate = New Date(2009, 12, 1, 23, 59, 59, 0)
        Me.ReporterOptionsV21.Grid = Nothing
        Me.ReporterOptionsV21.IsDocked = True
        Me.ReporterOptionsV21.Location = New System.Drawing.Point(3, 3)
        Me.ReporterOptionsV21.Name = "ReporterOptionsV21"
        Me.ReporterOptionsV21.ShowArchiveOption = True
        Me.ReporterOptionsV21.ShowGrouping = False
        Me.ReporterOptionsV21.ShowInterval = True
        Me.ReporterOptionsV21.ShowPrint = False
        Me.ReporterOptionsV21.ShowTodayOption = False
        Me.ReporterOptionsV21.Size = New System.Drawing.Size(768, 47)
        Me.ReporterOptionsV21.StartDate = New Date(2009, 12, 1, 0, 0, 0, 0)
        Me.ReporterOptionsV21.TabIndex = 1
        Me.ReporterOptionsV21.TableBaackColor = System.Drawing.Color.Linen
        Me.ReporterOptionsV21.Type = Dramelio.POS.UI.ReporterOptionsV2.OptionType.Search
        Me.ReporterOptionsV21.UseButton = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 56)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gvTxns)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TxnEntryBlock1)
        Me.SplitContainer1.Size = New System.Drawing.Size(768, 274)
        Me.SplitContainer1.SplitterDistance = 107
        Me.SplitContainer1.TabIndex = 3
        '
        'TxnEntryBlock1
        '
        Me.TxnEntryBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TxnEntryBlock1.Entry = Nothing
        Me.TxnEntryBlock1.Location = New System.Drawing.Point(0, 0)
        Me.TxnEntryBlock1.Name = "TxnEntryBlock1"
        Me.TxnEntryBlock1.Size = New System.Drawing.Size(768, 163)
        Me.TxnEntryBlock1.TabIndex = 2
        '
        'gvTxns
        '
        Me.gvTxns.AllowUserToAddRows = False
        Me.gvTxns.AllowUserToDeleteRows = False
        Me.gvTxns.AllowUserToResizeColumns = False
        Me.gvTxns.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.gvTxns.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.gvTxns.BackgroundColor = System.Drawing.Color.White
        Me.gvTxns.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.gvTxns.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.gvTxns.ColumnHeadersHeight = 30
        Me.gvTxns.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gvTxns.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvTxns.Location = New System.Drawing.Point(0, 0)
        Me.gvTxns.MultiSelect = False
        Me.gvTxns.Name = "gvTxns"
        Me.gvTxns.PrintingHeader = Nothing
        Me.gvTxns.ReadOnly = True
        Me.gvTxns.RowHeadersVisible = False
        Me.gvTxns.RowTemplate.Height = 28
        Me.gvTxns.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gvTxns.Size = New System.Drawing.Size(768, 107)
        Me.gvTxns.TabIndex = 0
        Me.gvTxns.ThemeObjectKey = Nothing
        '
        'TxnRegister
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Name = "TxnRegister"
        Me.Size = New System.Drawing.Size(774, 333)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gvTxns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ReporterOptionsV21 As Dramelio.POS.UI.ReporterOptionsV2
    Friend WithEvents TxnEntryBlock1 As Dramelio.POS.Controls.Admin.TxnEntryBlock
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gvTxns As Dramelio.POS.UI.POSDataGrid

End Class
