<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportPrinter
    Inherits Dramelio.POS.UI.Forms.frmMasterDialog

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.btnThermial = New Dramelio.POS.UI.POSButton
        Me.btnA4Printer = New Dramelio.POS.UI.POSButton
        Me.btnCancel = New Dramelio.POS.UI.POSButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 154.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnThermial, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnA4Printer, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCancel, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.Padding = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(468, 99)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnThermial
        '
        Me.btnThermial.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnThermial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnThermial.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnThermial.FadeApperance.BackColorDark = System.Drawing.Color.Yellow
        Me.btnThermial.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnThermial.FadeApperance.BorderColor = System.Drawing.Color.Blue
        Me.btnThermial.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnThermial.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnThermial.FadeApperance.IsFaded = True
        Me.btnThermial.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.Yellow
        Me.btnThermial.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnThermial.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnThermial.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnThermial.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnThermial.FadeApperance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnThermial.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnThermial.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnThermial.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.btnThermial.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnThermial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnThermial.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnThermial.ForeColor = System.Drawing.Color.Black
        Me.btnThermial.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnThermial.Location = New System.Drawing.Point(7, 4)
        Me.btnThermial.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnThermial.Name = "btnThermial"
        Me.btnThermial.Padding = New System.Windows.Forms.Padding(0)
        Me.btnThermial.Size = New System.Drawing.Size(147, 91)
        Me.btnThermial.TabIndex = 0
        Me.btnThermial.Text = "Thermal Printer"
        Me.btnThermial.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnThermial.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnA4Printer
        '
        Me.btnA4Printer.BackColor = System.Drawing.Color.Navy
        Me.btnA4Printer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnA4Printer.FadeApperance.BackColor = System.Drawing.Color.Navy
        Me.btnA4Printer.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnA4Printer.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnA4Printer.FadeApperance.BorderColor = System.Drawing.Color.Yellow
        Me.btnA4Printer.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnA4Printer.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnA4Printer.FadeApperance.IsFaded = True
        Me.btnA4Printer.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(54, Byte), Integer), CType(CType(78, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.btnA4Printer.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.Navy
        Me.btnA4Printer.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnA4Printer.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnA4Printer.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnA4Printer.FadeApperance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnA4Printer.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnA4Printer.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnA4Printer.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnA4Printer.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnA4Printer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnA4Printer.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnA4Printer.ForeColor = System.Drawing.Color.White
        Me.btnA4Printer.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnA4Printer.Location = New System.Drawing.Point(160, 4)
        Me.btnA4Printer.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnA4Printer.Name = "btnA4Printer"
        Me.btnA4Printer.Padding = New System.Windows.Forms.Padding(0)
        Me.btnA4Printer.Size = New System.Drawing.Size(147, 91)
        Me.btnA4Printer.TabIndex = 0
        Me.btnA4Printer.Text = "A4 Printer"
        Me.btnA4Printer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnA4Printer.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Custom
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.TextStyle.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(313, 4)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(148, 91)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ReportPrinter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(468, 99)
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ReportPrinter"
        Me.Text = ""
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnThermial As Dramelio.POS.UI.POSButton
    Friend WithEvents btnA4Printer As Dramelio.POS.UI.POSButton
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSButton
End Class
