<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArchiveScroller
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
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PosButton1 = New Dramelio.Controls.gButton()
        Me.PosButton2 = New Dramelio.Controls.gButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ArchiveBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ArchiveBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.PosButton1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PosButton2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(352, 29)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'PosButton1
        '
        Me.PosButton1.AutoSize = True
        Me.PosButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosButton1.RenderType = Dramelio.Controls.ButtonRenderType.Bordered
        Me.PosButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PosButton1.Image = My.Resources.Resources.Arrow_Left
        Me.PosButton1.Location = New System.Drawing.Point(0, 0)
        Me.PosButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.PosButton1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosButton1.Name = "PosButton1"
        Me.PosButton1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosButton1.Size = New System.Drawing.Size(35, 29)
        Me.PosButton1.TabIndex = 0
        Me.PosButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PosButton2
        '
        Me.PosButton2.AutoSize = True
        Me.PosButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosButton2.RenderType = Dramelio.Controls.ButtonRenderType.Bordered
        Me.PosButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosButton2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PosButton2.Image = My.Resources.Resources.Arrow_Right
        Me.PosButton2.Location = New System.Drawing.Point(316, 0)
        Me.PosButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.PosButton2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosButton2.Name = "PosButton2"
        Me.PosButton2.Padding = New System.Windows.Forms.Padding(0)
        Me.PosButton2.Size = New System.Drawing.Size(36, 29)
        Me.PosButton2.TabIndex = 1
        Me.PosButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ComboBox1
        '
        Me.ComboBox1.DataSource = Me.ArchiveBindingSource
        Me.ComboBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ItemHeight = 15
        Me.ComboBox1.Location = New System.Drawing.Point(38, 3)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(275, 23)
        Me.ComboBox1.TabIndex = 2
        Me.ComboBox1.ValueMember = "ArchiveID"
        '
        'ArchiveScroller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ArchiveScroller"
        Me.Size = New System.Drawing.Size(352, 29)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ArchiveBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PosButton1 As Dramelio.Controls.gButton
    Friend WithEvents PosButton2 As Dramelio.Controls.gButton
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ArchiveBindingSource As System.Windows.Forms.BindingSource

End Class
