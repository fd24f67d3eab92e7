<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GAMsgBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            POSForms.FormHide(Me)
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
        Dim DefaultContainerRenderer1 As Dramelio.Controls.ContainerRenders.DefaultContainerRenderer = New Dramelio.Controls.ContainerRenders.DefaultContainerRenderer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GAMsgBox))
        Me.XpGradientPanel1 = New System.Windows.Forms.Panel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.flowButtons = New System.Windows.Forms.Panel
        Me.btnCancel = New Dramelio.Controls.gButton
        Me.btnIgnore = New Dramelio.Controls.gButton
        Me.btnRetry = New Dramelio.Controls.gButton
        Me.btnOK = New Dramelio.Controls.gButton
        Me.MsgIcon = New System.Windows.Forms.PictureBox
        Me.txtMsg = New Dramelio.Controls.gLabel
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.XpGradientPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.flowButtons.SuspendLayout()
        CType(Me.MsgIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'XpGradientPanel1
        '
        Me.XpGradientPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.XpGradientPanel1.BackColor = System.Drawing.Color.AliceBlue
        Me.XpGradientPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.XpGradientPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpGradientPanel1.Location = New System.Drawing.Point(0, 0)
        Me.XpGradientPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.XpGradientPanel1.Name = "XpGradientPanel1"
        Me.XpGradientPanel1.Size = New System.Drawing.Size(444, 119)
        Me.XpGradientPanel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.flowButtons, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MsgIcon, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtMsg, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(2)
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(442, 117)
        Me.TableLayoutPanel1.TabIndex = 7
        '
        'flowButtons
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.flowButtons, 2)
        Me.flowButtons.Controls.Add(Me.btnCancel)
        Me.flowButtons.Controls.Add(Me.btnIgnore)
        Me.flowButtons.Controls.Add(Me.btnRetry)
        Me.flowButtons.Controls.Add(Me.btnOK)
        Me.flowButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowButtons.Location = New System.Drawing.Point(2, 70)
        Me.flowButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.flowButtons.Name = "flowButtons"
        Me.flowButtons.Padding = New System.Windows.Forms.Padding(2)
        Me.flowButtons.Size = New System.Drawing.Size(438, 45)
        Me.flowButtons.TabIndex = 6
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.LightGray
        Me.btnCancel.Bitmap = Nothing
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(49, 2)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(2, 2, 4, 2)
        Me.btnCancel.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnCancel.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnCancel.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ColorCenter
        Me.btnCancel.Parameters.FocusColors.BackColors = Nothing
        Me.btnCancel.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnCancel.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnCancel.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnCancel.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnCancel.Parameters.UseCompatibletextRendering = True
        Me.btnCancel.Parameters.UseMouseDownEffect = True
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.RoundedRectangle
        Me.btnCancel.Size = New System.Drawing.Size(102, 41)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = " Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnIgnore
        '
        Me.btnIgnore.BackColor = System.Drawing.Color.LightGray
        Me.btnIgnore.Bitmap = Nothing
        Me.btnIgnore.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnIgnore.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnIgnore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIgnore.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnore.ForeColor = System.Drawing.Color.Black
        Me.btnIgnore.Image = CType(resources.GetObject("btnIgnore.Image"), System.Drawing.Image)
        Me.btnIgnore.Location = New System.Drawing.Point(151, 2)
        Me.btnIgnore.Margin = New System.Windows.Forms.Padding(4, 1, 1, 1)
        Me.btnIgnore.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnIgnore.Name = "btnIgnore"
        Me.btnIgnore.Padding = New System.Windows.Forms.Padding(2)
        Me.btnIgnore.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnIgnore.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnIgnore.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnIgnore.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnIgnore.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ColorCenter
        Me.btnIgnore.Parameters.FocusColors.BackColors = Nothing
        Me.btnIgnore.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnIgnore.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnIgnore.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnIgnore.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnIgnore.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnIgnore.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnIgnore.Parameters.UseCompatibletextRendering = True
        Me.btnIgnore.Parameters.UseMouseDownEffect = True
        Me.btnIgnore.RenderType = Dramelio.Controls.ButtonRenderType.RoundedRectangle
        Me.btnIgnore.Size = New System.Drawing.Size(98, 41)
        Me.btnIgnore.TabIndex = 3
        Me.btnIgnore.Text = "Ignore"
        Me.btnIgnore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnRetry
        '
        Me.btnRetry.BackColor = System.Drawing.Color.LightGray
        Me.btnRetry.Bitmap = Nothing
        Me.btnRetry.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnRetry.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnRetry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRetry.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRetry.ForeColor = System.Drawing.Color.Black
        Me.btnRetry.Image = CType(resources.GetObject("btnRetry.Image"), System.Drawing.Image)
        Me.btnRetry.Location = New System.Drawing.Point(249, 2)
        Me.btnRetry.Margin = New System.Windows.Forms.Padding(4, 1, 1, 1)
        Me.btnRetry.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnRetry.Name = "btnRetry"
        Me.btnRetry.Padding = New System.Windows.Forms.Padding(2)
        Me.btnRetry.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnRetry.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnRetry.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnRetry.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnRetry.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ColorCenter
        Me.btnRetry.Parameters.FocusColors.BackColors = Nothing
        Me.btnRetry.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnRetry.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnRetry.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnRetry.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnRetry.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnRetry.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnRetry.Parameters.UseCompatibletextRendering = True
        Me.btnRetry.Parameters.UseMouseDownEffect = True
        Me.btnRetry.RenderType = Dramelio.Controls.ButtonRenderType.RoundedRectangle
        Me.btnRetry.Size = New System.Drawing.Size(83, 41)
        Me.btnRetry.TabIndex = 4
        Me.btnRetry.Text = "Retry"
        Me.btnRetry.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.LightGray
        Me.btnOK.Bitmap = Nothing
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnOK.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Image = CType(resources.GetObject("btnOK.Image"), System.Drawing.Image)
        Me.btnOK.Location = New System.Drawing.Point(332, 2)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.btnOK.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Padding = New System.Windows.Forms.Padding(1)
        Me.btnOK.Parameters.BorderWidth = 2.0!
        Me.btnOK.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Silver, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.Silver}
        Me.btnOK.Parameters.Colors.BorderColor = System.Drawing.Color.White
        Me.btnOK.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.Colors.ForeColor = System.Drawing.Color.Black
        Me.btnOK.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ColorCenter
        Me.btnOK.Parameters.FocusColors.BackColors = Nothing
        Me.btnOK.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.MouseDownColors.BackColors = Nothing
        Me.btnOK.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.MouseHoverColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightGray, System.Drawing.Color.WhiteSmoke, System.Drawing.Color.LightGray}
        Me.btnOK.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Silver
        Me.btnOK.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.btnOK.Parameters.UseCompatibletextRendering = True
        Me.btnOK.Parameters.UseMouseDownEffect = True
        Me.btnOK.RenderType = Dramelio.Controls.ButtonRenderType.RoundedRectangle
        Me.btnOK.Size = New System.Drawing.Size(104, 41)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = " Ok"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MsgIcon
        '
        Me.MsgIcon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MsgIcon.Image = CType(resources.GetObject("MsgIcon.Image"), System.Drawing.Image)
        Me.MsgIcon.Location = New System.Drawing.Point(5, 5)
        Me.MsgIcon.Name = "MsgIcon"
        Me.MsgIcon.Size = New System.Drawing.Size(44, 62)
        Me.MsgIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.MsgIcon.TabIndex = 5
        Me.MsgIcon.TabStop = False
        '
        'txtMsg
        '
        Me.txtMsg.AutoSize = True
        Me.txtMsg.BackColor = System.Drawing.Color.LightSteelBlue
        Me.txtMsg.CustomFormat = Nothing
        Me.txtMsg.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.ForeColor = System.Drawing.Color.Navy
        Me.txtMsg.Location = New System.Drawing.Point(54, 22)
        Me.txtMsg.Margin = New System.Windows.Forms.Padding(2, 20, 2, 0)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Numeric = False
        Me.txtMsg.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSteelBlue}
        Me.txtMsg.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtMsg.Parameters.Colors.ForeColor = System.Drawing.Color.Navy
        Me.txtMsg.Parameters.FocusColors.BackColors = Nothing
        Me.txtMsg.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtMsg.Parameters.MouseDownColors.BackColors = Nothing
        Me.txtMsg.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtMsg.Parameters.MouseHoverColors.BackColors = Nothing
        Me.txtMsg.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.txtMsg.Parameters.UseCompatibletextRendering = True
        Me.txtMsg.RenderType = Dramelio.Controls.ButtonRenderType.Flat
        Me.txtMsg.SelectionStart = 0
        Me.txtMsg.Size = New System.Drawing.Size(5, 22)
        Me.txtMsg.TabIndex = 1
        Me.txtMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtMsg.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMsg.WaterMarkText = Nothing
        '
        'tmr
        '
        Me.tmr.Interval = 1000
        '
        'GAMsgBox
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(444, 119)
        Me.ControlBox = False
        Me.Controls.Add(Me.XpGradientPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Name = "GAMsgBox"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.XpGradientPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.flowButtons.ResumeLayout(False)
        CType(Me.MsgIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XpGradientPanel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As Dramelio.Controls.gButton
    Friend WithEvents txtMsg As Dramelio.Controls.gLabel
    Friend WithEvents btnOK As Dramelio.Controls.gButton
    Friend WithEvents flowButtons As System.Windows.Forms.Panel
    Friend WithEvents btnRetry As Dramelio.Controls.gButton
    Friend WithEvents btnIgnore As Dramelio.Controls.gButton
    Friend WithEvents MsgIcon As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tmr As System.Windows.Forms.Timer
End Class
