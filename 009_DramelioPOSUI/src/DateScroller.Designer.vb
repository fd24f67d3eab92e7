<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateScroller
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtDate = New System.Windows.Forms.DateTimePicker()
        Me.PosButton1 = New Dramelio.Controls.gButton()
        Me.PosButton2 = New Dramelio.Controls.gButton()
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Controls.Add(Me.txtDate, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PosButton2, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(414, 41)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtDate
        '
        Me.txtDate.CustomFormat = "ddd dd MMM yyyy"
        Me.txtDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDate.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.txtDate.Location = New System.Drawing.Point(41, 0)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(331, 20)
        Me.txtDate.TabIndex = 2
        '
        'PosButton1
        '
        Me.PosButton1.AutoSize = True
        Me.PosButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosButton1.RenderType = Dramelio.Controls.ButtonRenderType.ctlNone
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
        Me.PosButton2.RenderType = Dramelio.Controls.ButtonRenderType.ctlNone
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
        'DateScroller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DateScroller"
        Me.Size = New System.Drawing.Size(414, 41)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents PosButton1 As Dramelio.Controls.gButton
    Friend WithEvents PosButton2 As Dramelio.Controls.gButton
End Class
