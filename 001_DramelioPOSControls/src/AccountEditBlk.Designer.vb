<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccountEditBlk
    Inherits Dramelio.POS.Controls.BaseAdminEditControl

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
        Me.txtAccountName = New Dramelio.POS.Controls.LabelTextBox()
        Me.AccountBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtOpenBalance = New Dramelio.POS.Controls.LabelTextBox()
        Me.lblSafeBox = New System.Windows.Forms.Label()
        Me.btnDrawerSafe = New Dramelio.Controls.gButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.AccountBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 139.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.txtAccountName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.txtOpenBalance, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblSafeBox, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDrawerSafe, 1, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(684, 119)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'txtAccountName
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtAccountName, 2)
        Me.txtAccountName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAccountName.Location = New System.Drawing.Point(0, 0)
        Me.txtAccountName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtAccountName.MaxLength = 50
        Me.txtAccountName.Name = "txtAccountName"
        Me.txtAccountName.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtAccountName.ShowKeyBoardButton = True
        Me.txtAccountName.Size = New System.Drawing.Size(664, 27)
        Me.txtAccountName.TabIndex = 1
        Me.txtAccountName.Title = "Account Name:"
        Me.txtAccountName.TitleWidth = 140
        Me.txtAccountName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'AccountBindingSource
        '
        Me.AccountBindingSource.DataSource = GetType(Dramelio.Interfaces.ISystemAccount)
        '
        'txtOpenBalance
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.txtOpenBalance, 2)
        Me.txtOpenBalance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtOpenBalance.Location = New System.Drawing.Point(0, 27)
        Me.txtOpenBalance.Margin = New System.Windows.Forms.Padding(0)
        Me.txtOpenBalance.MaxLength = 20
        Me.txtOpenBalance.Name = "txtOpenBalance"
        Me.txtOpenBalance.Numeric = True
        Me.txtOpenBalance.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtOpenBalance.ShowKeyBoardButton = True
        Me.txtOpenBalance.Size = New System.Drawing.Size(664, 27)
        Me.txtOpenBalance.TabIndex = 3
        Me.txtOpenBalance.Text = "0"
        Me.txtOpenBalance.Title = "Open Balance:"
        Me.txtOpenBalance.TitleWidth = 140
        Me.txtOpenBalance.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblSafeBox
        '
        Me.lblSafeBox.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblSafeBox.AutoSize = True
        Me.lblSafeBox.Location = New System.Drawing.Point(0, 64)
        Me.lblSafeBox.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSafeBox.Name = "lblSafeBox"
        Me.lblSafeBox.Size = New System.Drawing.Size(102, 14)
        Me.lblSafeBox.TabIndex = 4
        Me.lblSafeBox.Text = "Drawer Safe Box:"
        '
        'btnDrawerSafe
        '
        Me.btnDrawerSafe.AutoSize = True
        Me.btnDrawerSafe.BackColor = System.Drawing.Color.Gainsboro
        Me.btnDrawerSafe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDrawerSafe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDrawerSafe.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDrawerSafe.Location = New System.Drawing.Point(142, 54)
        Me.btnDrawerSafe.Name = "btnDrawerSafe"
        Me.btnDrawerSafe.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))}
        Me.btnDrawerSafe.Parameters.Colors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btnDrawerSafe.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDrawerSafe.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.OtherVariant
        Me.btnDrawerSafe.Parameters.FocusColors.BackColors = Nothing
        Me.btnDrawerSafe.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))}
        Me.btnDrawerSafe.Parameters.MouseHoverColors.BackColors = Nothing
        Me.btnDrawerSafe.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDrawerSafe.Parameters.UseCompatibletextRendering = True
        Me.btnDrawerSafe.Parameters.UseMouseDownEffect = True
        Me.btnDrawerSafe.RenderType = Dramelio.Controls.ButtonRenderType.GlassButton
        Me.btnDrawerSafe.Size = New System.Drawing.Size(519, 34)
        Me.btnDrawerSafe.TabIndex = 5
        Me.btnDrawerSafe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'AccountEditBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "AccountEditBlk"
        Me.Size = New System.Drawing.Size(684, 119)
        Me.TitleText = "Account Add/Edit"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.AccountBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtAccountName As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtOpenBalance As Dramelio.POS.Controls.LabelTextBox
    Public WithEvents AccountBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblSafeBox As System.Windows.Forms.Label
    Friend WithEvents btnDrawerSafe As Dramelio.Controls.gButton

End Class
