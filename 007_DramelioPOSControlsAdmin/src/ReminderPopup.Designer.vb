<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReminderPopup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReminderPopup))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.XpCaption1 = New Dramelio.Controls.gLabel()
        Me.btnRescd = New Dramelio.POS.UI.POSButton()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.btnDone = New Dramelio.POS.UI.POSButton()
        Me.btnLater = New Dramelio.POS.UI.POSButton()
        Me.lblName = New System.Windows.Forms.Label()
        Me.mCal = New System.Windows.Forms.MonthCalendar()
        Me.GradiantPanel1 = New Dramelio.Controls.GradiantPanel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GradiantPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.XpCaption1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnRescd, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblDesc, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDone, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.btnLater, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(295, 182)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'XpCaption1
        '
        Me.XpCaption1.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.XpCaption1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TableLayoutPanel1.SetColumnSpan(Me.XpCaption1, 3)
        Me.XpCaption1.CustomFormat = Nothing
        Me.XpCaption1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption1.FocussedColor = System.Drawing.Color.Transparent
        Me.XpCaption1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.XpCaption1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.XpCaption1.ForeColor = System.Drawing.Color.White
        Me.XpCaption1.Location = New System.Drawing.Point(0, 0)
        Me.XpCaption1.Margin = New System.Windows.Forms.Padding(0)
        Me.XpCaption1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.XpCaption1.Name = "XpCaption1"
        Me.XpCaption1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.XpCaption1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.XpCaption1.Numeric = True
        Me.XpCaption1.Padding = New System.Windows.Forms.Padding(6)
        Me.XpCaption1.SelectionStart = 0
        Me.XpCaption1.Size = New System.Drawing.Size(295, 30)
        Me.XpCaption1.TabIndex = 20
        Me.XpCaption1.Text = "Reminder"
        Me.XpCaption1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.XpCaption1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'btnRescd
        '
        Me.btnRescd.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnRescd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnRescd.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnRescd.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnRescd.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnRescd.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnRescd.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnRescd.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.IntelliFade
        Me.btnRescd.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnRescd.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnRescd.FadeApperance.IsFaded = True
        Me.btnRescd.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRescd.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRescd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRescd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRescd.ForeColor = System.Drawing.Color.White
        Me.btnRescd.Image = CType(resources.GetObject("btnRescd.Image"), System.Drawing.Image)
        Me.btnRescd.Location = New System.Drawing.Point(100, 150)
        Me.btnRescd.Margin = New System.Windows.Forms.Padding(2)
        Me.btnRescd.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnRescd.Name = "btnRescd"
        Me.btnRescd.Padding = New System.Windows.Forms.Padding(0)
        Me.btnRescd.Size = New System.Drawing.Size(94, 30)
        Me.btnRescd.TabIndex = 16
        Me.btnRescd.Text = " Reschedule"
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblDesc, 3)
        Me.lblDesc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDesc.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDesc.ForeColor = System.Drawing.Color.Yellow
        Me.lblDesc.Location = New System.Drawing.Point(3, 30)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(289, 41)
        Me.lblDesc.TabIndex = 12
        Me.lblDesc.Text = "Description" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "d" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "d"
        Me.lblDesc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDone.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnDone.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnDone.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDone.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.IntelliFade
        Me.btnDone.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnDone.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnDone.FadeApperance.IsFaded = True
        Me.btnDone.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDone.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.ForeColor = System.Drawing.Color.White
        Me.btnDone.Image = CType(resources.GetObject("btnDone.Image"), System.Drawing.Image)
        Me.btnDone.Location = New System.Drawing.Point(198, 150)
        Me.btnDone.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDone.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Padding = New System.Windows.Forms.Padding(0)
        Me.btnDone.Size = New System.Drawing.Size(95, 30)
        Me.btnDone.TabIndex = 13
        Me.btnDone.Text = " Done"
        '
        'btnLater
        '
        Me.btnLater.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnLater.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnLater.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnLater.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnLater.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnLater.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnLater.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnLater.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.IntelliFade
        Me.btnLater.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnLater.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnLater.FadeApperance.IsFaded = True
        Me.btnLater.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnLater.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLater.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLater.ForeColor = System.Drawing.Color.White
        Me.btnLater.Image = CType(resources.GetObject("btnLater.Image"), System.Drawing.Image)
        Me.btnLater.Location = New System.Drawing.Point(2, 150)
        Me.btnLater.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLater.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnLater.Name = "btnLater"
        Me.btnLater.Padding = New System.Windows.Forms.Padding(0)
        Me.btnLater.Size = New System.Drawing.Size(94, 30)
        Me.btnLater.TabIndex = 14
        Me.btnLater.Text = " Later"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblName, 3)
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblName.ForeColor = System.Drawing.Color.Navy
        Me.lblName.Location = New System.Drawing.Point(3, 71)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(289, 77)
        Me.lblName.TabIndex = 11
        Me.lblName.Text = "Name" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "d"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mCal
        '
        Me.mCal.Location = New System.Drawing.Point(45, 12)
        Me.mCal.Name = "mCal"
        Me.mCal.TabIndex = 18
        Me.mCal.Visible = False
        '
        'GradiantPanel1
        '
        Me.GradiantPanel1.Color1 = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(145, Byte), Integer))
        Me.GradiantPanel1.Color2 = System.Drawing.Color.GhostWhite
        Me.GradiantPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GradiantPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradiantPanel1.GradStyle = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GradiantPanel1.IsGradiant = True
        Me.GradiantPanel1.Location = New System.Drawing.Point(0, 0)
        Me.GradiantPanel1.Name = "GradiantPanel1"
        Me.GradiantPanel1.Size = New System.Drawing.Size(295, 182)
        Me.GradiantPanel1.TabIndex = 19
        '
        'ReminderPopup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.GradiantPanel1)
        Me.Controls.Add(Me.mCal)
        Me.Name = "ReminderPopup"
        Me.Size = New System.Drawing.Size(295, 182)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GradiantPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents btnLater As Dramelio.POS.UI.POSButton
    Friend WithEvents btnDone As Dramelio.POS.UI.POSButton
    Friend WithEvents btnRescd As Dramelio.POS.UI.POSButton
    Friend WithEvents mCal As System.Windows.Forms.MonthCalendar
    Friend WithEvents XpCaption1 As Dramelio.Controls.gLabel
    Friend WithEvents GradiantPanel1 As Dramelio.Controls.GradiantPanel

End Class
