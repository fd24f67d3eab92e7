<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControlKeyBoard
    Inherits frmMaster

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmControlKeyBoard))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btnCancel = New Dramelio.Controls.gButton()
        Me.btnDelete = New Dramelio.Controls.gButton()
        Me.btnSaveNew = New Dramelio.Controls.gButton()
        Me.btnOk = New Dramelio.Controls.gButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1218, 768)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnCancel)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDelete)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSaveNew)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOk)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 726)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1212, 39)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Bitmap = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(1101, 1)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnCancel.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.Red
        Me.btnCancel.Parameters.FocusColors.BackColors = Nothing
        Me.btnCancel.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))}
        Me.btnCancel.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.UseCompatibletextRendering = True
        Me.btnCancel.Parameters.UseMouseDownEffect = True
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.BlueRevolution
        Me.btnCancel.Size = New System.Drawing.Size(110, 41)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.Bitmap = Nothing
        Me.btnDelete.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(991, 1)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDelete.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnDelete.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnDelete.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDelete.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.LimeGreen
        Me.btnDelete.Parameters.FocusColors.BackColors = Nothing
        Me.btnDelete.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnDelete.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnDelete.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnDelete.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnDelete.Parameters.UseCompatibletextRendering = True
        Me.btnDelete.Parameters.UseMouseDownEffect = True
        Me.btnDelete.RenderType = Dramelio.Controls.ButtonRenderType.BlueRevolution
        Me.btnDelete.Size = New System.Drawing.Size(108, 41)
        Me.btnDelete.TabIndex = 17
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnDelete.Visible = False
        '
        'btnSaveNew
        '
        Me.btnSaveNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.Bitmap = Nothing
        Me.btnSaveNew.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnSaveNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveNew.Focusable = True
        Me.btnSaveNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNew.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.Image = CType(resources.GetObject("btnSaveNew.Image"), System.Drawing.Image)
        Me.btnSaveNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveNew.Location = New System.Drawing.Point(848, 1)
        Me.btnSaveNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSaveNew.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnSaveNew.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnSaveNew.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSaveNew.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.LimeGreen
        Me.btnSaveNew.Parameters.FocusColors.BackColors = Nothing
        Me.btnSaveNew.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSaveNew.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnSaveNew.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSaveNew.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnSaveNew.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnSaveNew.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnSaveNew.Parameters.UseCompatibletextRendering = True
        Me.btnSaveNew.Parameters.UseMouseDownEffect = True
        Me.btnSaveNew.RenderType = Dramelio.Controls.ButtonRenderType.BlueRevolution
        Me.btnSaveNew.Size = New System.Drawing.Size(141, 41)
        Me.btnSaveNew.TabIndex = 16
        Me.btnSaveNew.Text = "Save And New"
        Me.btnSaveNew.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Bitmap = Nothing
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Focusable = True
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(706, 1)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.btnOk.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.btnOk.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.LimeGreen
        Me.btnOk.Parameters.FocusColors.BackColors = Nothing
        Me.btnOk.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnOk.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.btnOk.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOk.Parameters.UseCompatibletextRendering = True
        Me.btnOk.Parameters.UseMouseDownEffect = True
        Me.btnOk.RenderType = Dramelio.Controls.ButtonRenderType.BlueRevolution
        Me.btnOk.Size = New System.Drawing.Size(140, 41)
        Me.btnOk.TabIndex = 15
        Me.btnOk.Text = "Save And Close"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1212, 717)
        Me.Panel1.TabIndex = 1
        '
        'frmControlKeyBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1218, 768)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Name = "frmControlKeyBoard"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnCancel As Dramelio.Controls.gButton
    Friend WithEvents btnDelete As Dramelio.Controls.gButton
    Friend WithEvents btnSaveNew As Dramelio.Controls.gButton
    Friend WithEvents btnOk As Dramelio.Controls.gButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
