<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableItemsButtons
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
        Me.tblsendButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnAddClose = New Dramelio.POS.UI.POSButton()
        Me.btnSendClose = New Dramelio.POS.UI.POSButton()
        Me.btnHold = New Dramelio.POS.UI.POSButton()
        Me.btnAdd = New Dramelio.POS.UI.POSButton()
        Me.btnCancel = New Dramelio.POS.UI.POSButton()
        Me.btnSend = New Dramelio.POS.UI.POSButton()
        Me.tblsendButtons.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblsendButtons
        '
        Me.tblsendButtons.BackColor = System.Drawing.Color.LightSlateGray
        Me.tblsendButtons.ColumnCount = 2
        Me.tblsendButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.tblsendButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.tblsendButtons.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.tblsendButtons.Controls.Add(Me.btnHold, 1, 3)
        Me.tblsendButtons.Controls.Add(Me.btnAdd, 0, 2)
        Me.tblsendButtons.Controls.Add(Me.btnCancel, 0, 3)
        Me.tblsendButtons.Controls.Add(Me.btnSend, 1, 2)
        Me.tblsendButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblsendButtons.Location = New System.Drawing.Point(0, 0)
        Me.tblsendButtons.Margin = New System.Windows.Forms.Padding(0)
        Me.tblsendButtons.Name = "tblsendButtons"
        Me.tblsendButtons.RowCount = 4
        Me.tblsendButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblsendButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblsendButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblsendButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tblsendButtons.Size = New System.Drawing.Size(328, 132)
        Me.tblsendButtons.TabIndex = 1
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.tblsendButtons.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnAddClose, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnSendClose, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 20)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(328, 37)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'btnAddClose
        '
        Me.btnAddClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAddClose.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnAddClose.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnAddClose.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.BackColorGradientStyle3D_TopBottom
        Me.btnAddClose.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAddClose.FadeApperance.IsFaded = True
        Me.btnAddClose.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAddClose.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddClose.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClose.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAddClose.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
        Me.btnAddClose.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClose.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
        Me.btnAddClose.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.Blue
        Me.btnAddClose.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAddClose.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 220
        Me.btnAddClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClose.ForeColor = System.Drawing.Color.White
        Me.btnAddClose.Location = New System.Drawing.Point(1, 1)
        Me.btnAddClose.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAddClose.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAddClose.Name = "btnAddClose"
        Me.btnAddClose.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAddClose.Size = New System.Drawing.Size(162, 35)
        Me.btnAddClose.TabIndex = 14
        Me.btnAddClose.Text = "Add & Close"
        '
        'btnSendClose
        '
        Me.btnSendClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSendClose.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSendClose.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSendClose.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.BackColorGradientStyle3D_TopBottom
        Me.btnSendClose.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSendClose.FadeApperance.IsFaded = True
        Me.btnSendClose.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSendClose.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSendClose.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendClose.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSendClose.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
        Me.btnSendClose.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendClose.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
        Me.btnSendClose.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.Blue
        Me.btnSendClose.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSendClose.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 220
        Me.btnSendClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendClose.ForeColor = System.Drawing.Color.White
        Me.btnSendClose.Location = New System.Drawing.Point(165, 1)
        Me.btnSendClose.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSendClose.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSendClose.Name = "btnSendClose"
        Me.btnSendClose.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSendClose.Size = New System.Drawing.Size(162, 35)
        Me.btnSendClose.TabIndex = 12
        Me.btnSendClose.Text = "Send  & Close"
        '
        'btnHold
        '
        Me.btnHold.BackColor = System.Drawing.Color.Black
        Me.btnHold.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnHold.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnHold.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnHold.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnHold.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHold.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnHold.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHold.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHold.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnHold.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
        Me.btnHold.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHold.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
        Me.btnHold.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.Blue
        Me.btnHold.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnHold.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 220
        Me.btnHold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHold.ForeColor = System.Drawing.Color.White
        Me.btnHold.Location = New System.Drawing.Point(165, 95)
        Me.btnHold.Margin = New System.Windows.Forms.Padding(1)
        Me.btnHold.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnHold.Name = "btnHold"
        Me.btnHold.Padding = New System.Windows.Forms.Padding(0)
        Me.btnHold.Size = New System.Drawing.Size(162, 36)
        Me.btnHold.TabIndex = 8
        Me.btnHold.Text = "Hold"
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.Black
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnAdd.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnAdd.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnAdd.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnAdd.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.Blue
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 220
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.White
        Me.btnAdd.Location = New System.Drawing.Point(1, 58)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAdd.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAdd.Size = New System.Drawing.Size(162, 35)
        Me.btnAdd.TabIndex = 4
        Me.btnAdd.Text = "Add"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Black
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.Blue
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 220
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(1, 95)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(162, 36)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Back"
        '
        'btnSend
        '
        Me.btnSend.BackColor = System.Drawing.Color.Black
        Me.btnSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSend.FadeApperance.BackColor = System.Drawing.Color.Black
        Me.btnSend.FadeApperance.BackColorDark = System.Drawing.Color.Silver
        Me.btnSend.FadeApperance.BackColorMedium = System.Drawing.Color.Gray
        Me.btnSend.FadeApperance.FillColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnSend.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSend.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.Silver
        Me.btnSend.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Black
        Me.btnSend.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.Gray
        Me.btnSend.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSend.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSend.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSend.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSend.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSend.FadeApperance.WaterMarkFontStyle.AutoShadowColor = True
        Me.btnSend.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.FadeApperance.WaterMarkFontStyle.FontOpacity = 255
        Me.btnSend.FadeApperance.WaterMarkFontStyle.ForeColor = System.Drawing.Color.Blue
        Me.btnSend.FadeApperance.WaterMarkFontStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSend.FadeApperance.WaterMarkFontStyle.ShadowOpacity = 220
        Me.btnSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSend.ForeColor = System.Drawing.Color.White
        Me.btnSend.Location = New System.Drawing.Point(165, 58)
        Me.btnSend.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSend.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSend.Size = New System.Drawing.Size(162, 35)
        Me.btnSend.TabIndex = 3
        Me.btnSend.Text = "Send"
        '
        'TableItemsButtons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.tblsendButtons)
        Me.Name = "TableItemsButtons"
        Me.Size = New System.Drawing.Size(328, 132)
        Me.tblsendButtons.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblsendButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSButton
    Friend WithEvents btnHold As Dramelio.POS.UI.POSButton
    Friend WithEvents btnAdd As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSend As Dramelio.POS.UI.POSButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnAddClose As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSendClose As Dramelio.POS.UI.POSButton

End Class
