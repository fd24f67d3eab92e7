<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ObjectPreview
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
        Me.btnClear = New Dramelio.Controls.GAButton()
        Me.XpCaption3 = New Dramelio.Controls.gLabel()
        Me.BrowseFile1 = New Dramelio.Controls.BrowseFile()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnForeColor = New System.Windows.Forms.Button()
        Me.btnBackColor = New System.Windows.Forms.Button()
        Me.chkHideText = New System.Windows.Forms.CheckBox()
        Dim Label5 As System.Windows.Forms.Label
        Label5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label5
        '
        Label5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(5, 53)
        Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(60, 13)
        Label5.TabIndex = 40
        Label5.Text = "Image File:"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 122.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnClear, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.XpCaption3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BrowseFile1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Label5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.chkHideText, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(411, 174)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.SlateGray
        Me.btnClear.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClear.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnClear.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnClear.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.SlateGray
        Me.btnClear.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnClear.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnClear.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.ForeColor = System.Drawing.Color.White
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.Location = New System.Drawing.Point(3, 132)
        Me.btnClear.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Padding = New System.Windows.Forms.Padding(0)
        Me.btnClear.Size = New System.Drawing.Size(116, 34)
        Me.btnClear.TabIndex = 51
        Me.btnClear.Text = "Restore Defaults"
        '
        'XpCaption3
        '
        Me.XpCaption3.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.XpCaption3, 2)
        Me.XpCaption3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XpCaption3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XpCaption3.ForeColor = System.Drawing.Color.White
        Me.XpCaption3.Location = New System.Drawing.Point(3, 0)
        Me.XpCaption3.MinimumSize = New System.Drawing.Size(0, 0)
        Me.XpCaption3.Name = "XpCaption3"
        Me.XpCaption3.Padding = New System.Windows.Forms.Padding(0)
        Me.XpCaption3.Size = New System.Drawing.Size(405, 25)
        Me.XpCaption3.TabIndex = 0
        Me.XpCaption3.Text = "Preview"
        Me.XpCaption3.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.XpCaption3.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'BrowseFile1
        '
        Me.BrowseFile1.ButtonBackColor = System.Drawing.SystemColors.Control
        Me.BrowseFile1.ButtonForeColor = System.Drawing.SystemColors.ControlText
        Me.BrowseFile1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BrowseFile1.FilePath = ""
        Me.BrowseFile1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Me.BrowseFile1.Location = New System.Drawing.Point(122, 47)
        Me.BrowseFile1.Margin = New System.Windows.Forms.Padding(0)
        Me.BrowseFile1.Name = "BrowseFile1"
        Me.BrowseFile1.Size = New System.Drawing.Size(289, 25)
        Me.BrowseFile1.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnForeColor)
        Me.Panel1.Controls.Add(Me.btnBackColor)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(122, 132)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(289, 34)
        Me.Panel1.TabIndex = 50
        '
        'btnForeColor
        '
        Me.btnForeColor.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnForeColor.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnForeColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForeColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForeColor.ForeColor = System.Drawing.Color.White
        Me.btnForeColor.Location = New System.Drawing.Point(97, 0)
        Me.btnForeColor.Name = "btnForeColor"
        Me.btnForeColor.Size = New System.Drawing.Size(96, 34)
        Me.btnForeColor.TabIndex = 49
        Me.btnForeColor.Text = "Fore Color"
        Me.btnForeColor.UseVisualStyleBackColor = False
        '
        'btnBackColor
        '
        Me.btnBackColor.BackColor = System.Drawing.Color.MidnightBlue
        Me.btnBackColor.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnBackColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBackColor.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBackColor.ForeColor = System.Drawing.Color.White
        Me.btnBackColor.Location = New System.Drawing.Point(193, 0)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(96, 34)
        Me.btnBackColor.TabIndex = 48
        Me.btnBackColor.Text = "Back Color"
        Me.btnBackColor.UseVisualStyleBackColor = False
        '
        'chkHideText
        '
        Me.chkHideText.AutoSize = True
        Me.chkHideText.Location = New System.Drawing.Point(125, 28)
        Me.chkHideText.Name = "chkHideText"
        Me.chkHideText.Size = New System.Drawing.Size(124, 16)
        Me.chkHideText.TabIndex = 52
        Me.chkHideText.Text = "Hide Text On Button"
        Me.chkHideText.UseVisualStyleBackColor = True
        '
        'ObjectPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ObjectPreview"
        Me.Size = New System.Drawing.Size(411, 174)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BrowseFile1 As Dramelio.Controls.BrowseFile
    Friend WithEvents XpCaption3 As Dramelio.Controls.gLabel
    Friend WithEvents btnBackColor As System.Windows.Forms.Button
    Friend WithEvents btnForeColor As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnClear As Dramelio.Controls.GAButton
    Friend WithEvents chkHideText As System.Windows.Forms.CheckBox

End Class
