<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskListEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TaskListEdit))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnOk = New Dramelio.POS.UI.POSButton
        Me.TaskEditBlock1 = New Dramelio.POS.Controls.Admin.UI.TaskEditBlock
        Me.TLST = New Dramelio.POS.Controls.Admin.UI.TaskListGroupedBlock
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btnDelete = New Dramelio.POS.UI.POSButton
        Me.btnSaveNew = New Dramelio.POS.UI.POSButton
        Me.btnMarkasDone = New Dramelio.POS.UI.POSButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TaskEditBlock1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TLST, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 171.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(787, 468)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnOk.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.IsFaded = True
        Me.btnOk.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnOk.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOk.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Focusable = True
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(405, 1)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Padding = New System.Windows.Forms.Padding(0)
        Me.btnOk.Size = New System.Drawing.Size(128, 35)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "Save"
        '
        'TaskEditBlock1
        '
        Me.TaskEditBlock1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TaskEditBlock1.dirty = False
        Me.TaskEditBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TaskEditBlock1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TaskEditBlock1.ForeColor = System.Drawing.Color.White
        Me.TaskEditBlock1.IgnoreBackGround = False
        Me.TaskEditBlock1.Location = New System.Drawing.Point(3, 263)
        Me.TaskEditBlock1.Name = "TaskEditBlock1"
        Me.TaskEditBlock1.ShowCalc = False
        Me.TaskEditBlock1.ShowCloseButton = False
        Me.TaskEditBlock1.ShowDelete = False
        Me.TaskEditBlock1.ShowMenu = False
        Me.TaskEditBlock1.ShowSaveClose = True
        Me.TaskEditBlock1.ShowSaveNew = True
        Me.TaskEditBlock1.Size = New System.Drawing.Size(781, 165)
        Me.TaskEditBlock1.TabIndex = 0
        Me.TaskEditBlock1.Task = Nothing
        Me.TaskEditBlock1.ThemeObjectKey = Nothing
        '
        'TLST
        '
        Me.TLST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TLST.Location = New System.Drawing.Point(3, 3)
        Me.TLST.Name = "TLST"
        Me.TLST.Size = New System.Drawing.Size(781, 254)
        Me.TLST.TabIndex = 1
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.btnDelete)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnSaveNew)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnOk)
        Me.FlowLayoutPanel1.Controls.Add(Me.btnMarkasDone)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 431)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(787, 37)
        Me.FlowLayoutPanel1.TabIndex = 18
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnDelete.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.FadeApperance.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnDelete.FadeApperance.BackColorMedium = System.Drawing.Color.Transparent
        Me.btnDelete.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnDelete.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnDelete.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnDelete.FadeApperance.IsFaded = True
        Me.btnDelete.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.SlateGray
        Me.btnDelete.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnDelete.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.Transparent
        Me.btnDelete.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDelete.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnDelete.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.FadeApperance.MouseHoverColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnDelete.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnDelete.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.White
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(678, 1)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(1)
        Me.btnDelete.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Padding = New System.Windows.Forms.Padding(0)
        Me.btnDelete.Size = New System.Drawing.Size(108, 35)
        Me.btnDelete.TabIndex = 19
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.Enabled = False
        '
        'btnSaveNew
        '
        Me.btnSaveNew.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSaveNew.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveNew.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveNew.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnSaveNew.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FadeApperance.IsFaded = True
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveNew.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSaveNew.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveNew.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNew.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveNew.Focusable = True
        Me.btnSaveNew.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveNew.ForeColor = System.Drawing.Color.White
        Me.btnSaveNew.Image = CType(resources.GetObject("btnSaveNew.Image"), System.Drawing.Image)
        Me.btnSaveNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveNew.Location = New System.Drawing.Point(535, 1)
        Me.btnSaveNew.Margin = New System.Windows.Forms.Padding(1)
        Me.btnSaveNew.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnSaveNew.Name = "btnSaveNew"
        Me.btnSaveNew.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSaveNew.Size = New System.Drawing.Size(141, 35)
        Me.btnSaveNew.TabIndex = 18
        Me.btnSaveNew.Text = "Save And New"
        '
        'btnMarkasDone
        '
        Me.btnMarkasDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnMarkasDone.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.ColorStyle = CType(13, Dramelio.Controls.FadedColorStyle)
        Me.btnMarkasDone.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnMarkasDone.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnMarkasDone.FadeApperance.IsFaded = True
        Me.btnMarkasDone.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMarkasDone.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMarkasDone.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMarkasDone.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkasDone.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnMarkasDone.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkasDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMarkasDone.Focusable = True
        Me.btnMarkasDone.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMarkasDone.ForeColor = System.Drawing.Color.White
        Me.btnMarkasDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMarkasDone.Location = New System.Drawing.Point(255, 1)
        Me.btnMarkasDone.Margin = New System.Windows.Forms.Padding(1)
        Me.btnMarkasDone.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnMarkasDone.Name = "btnMarkasDone"
        Me.btnMarkasDone.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMarkasDone.Size = New System.Drawing.Size(148, 35)
        Me.btnMarkasDone.TabIndex = 17
        Me.btnMarkasDone.Text = "Mark As Done"
        '
        'TaskListEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TaskListEdit"
        Me.Size = New System.Drawing.Size(787, 468)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TaskEditBlock1 As Dramelio.POS.Controls.Admin.UI.TaskEditBlock
    Friend WithEvents TLST As Dramelio.POS.Controls.Admin.UI.TaskListGroupedBlock
    Friend WithEvents btnOk As Dramelio.POS.UI.POSButton
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnDelete As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSaveNew As Dramelio.POS.UI.POSButton
    Friend WithEvents btnMarkasDone As Dramelio.POS.UI.POSButton

End Class
