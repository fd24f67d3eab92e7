<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Counter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Counter))
        Me.tbAll = New System.Windows.Forms.TableLayoutPanel()
        Me.btnMoveUP = New Dramelio.Controls.GAButton()
        Me.btnMoveDown = New Dramelio.Controls.GAButton()
        Me.txt = New Dramelio.Controls.GATextBox()
        Me.imgBox = New System.Windows.Forms.PictureBox()
        Me.tbAll.SuspendLayout()
        CType(Me.imgBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbAll
        '
        Me.tbAll.ColumnCount = 4
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.tbAll.Controls.Add(Me.btnMoveUP, 3, 0)
        Me.tbAll.Controls.Add(Me.btnMoveDown, 0, 0)
        Me.tbAll.Controls.Add(Me.txt, 2, 0)
        Me.tbAll.Controls.Add(Me.imgBox, 1, 0)
        Me.tbAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAll.Location = New System.Drawing.Point(0, 0)
        Me.tbAll.Margin = New System.Windows.Forms.Padding(0)
        Me.tbAll.Name = "tbAll"
        Me.tbAll.RowCount = 1
        Me.tbAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAll.Size = New System.Drawing.Size(321, 63)
        Me.tbAll.TabIndex = 0
        '
        'btnMoveUP
        '
        Me.btnMoveUP.BackColor = System.Drawing.Color.Transparent
        Me.btnMoveUP.FadeApperance.BackColorDark = System.Drawing.Color.Black
        Me.btnMoveUP.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.StyleBlack
        Me.btnMoveUP.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnMoveUP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveUP.ForeColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnMoveUP.BackColor = System.Drawing.Color.Transparent
        Me.btnMoveUP.FadeApperance.BackColorDark = System.Drawing.Color.LightSteelBlue
        Me.btnMoveUP.Image = CType(resources.GetObject("btnMoveUP.Image"), System.Drawing.Image)
        Me.btnMoveUP.FadeApperance.ImageBackColor = System.Drawing.Color.Empty
        Me.btnMoveUP.Location = New System.Drawing.Point(282, 1)
        Me.btnMoveUP.Margin = New System.Windows.Forms.Padding(1)
        Me.btnMoveUP.Name = "btnMoveUP"
        Me.btnMoveUP.Size = New System.Drawing.Size(38, 61)
        Me.btnMoveUP.TabIndex = 0
        Me.btnMoveUP.FadeApperance.WaterMarkFontStyle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnMoveDown
        '
        Me.btnMoveDown.BackColor = System.Drawing.Color.Transparent
        Me.btnMoveDown.FadeApperance.BackColorDark = System.Drawing.Color.Black
        Me.btnMoveDown.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.StyleBlack
        Me.btnMoveDown.Dock = System.Windows.Forms.DockStyle.Top
        Me.btnMoveDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveDown.ForeColor = System.Drawing.SystemColors.InactiveBorder
        Me.btnMoveDown.BackColor = System.Drawing.Color.Transparent
        Me.btnMoveDown.FadeApperance.BackColorDark = System.Drawing.Color.LightSteelBlue
        Me.btnMoveDown.Image = CType(resources.GetObject("btnMoveDown.Image"), System.Drawing.Image)
        Me.btnMoveDown.FadeApperance.ImageBackColor = System.Drawing.Color.Empty
        Me.btnMoveDown.Location = New System.Drawing.Point(1, 1)
        Me.btnMoveDown.Margin = New System.Windows.Forms.Padding(1)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.Size = New System.Drawing.Size(38, 61)
        Me.btnMoveDown.TabIndex = 1
        Me.btnMoveDown.FadeApperance.WaterMarkFontStyle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMoveDown.FadeApperance.WaterMarkText = Nothing
        '
        'txt
        '
        Me.txt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt.CustomFormat = Nothing
        Me.txt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt.FocussedColor = System.Drawing.Color.Transparent
        Me.txt.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txt.Font = New System.Drawing.Font("Microsoft Sans Serif", 33.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt.Format = Dramelio.Controls.StringFormatType.None
        Me.txt.Location = New System.Drawing.Point(84, 1)
        Me.txt.Margin = New System.Windows.Forms.Padding(1)
        Me.txt.Name = "txt"
        Me.txt.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txt.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txt.Numeric = False
        Me.txt.ShowTitle = False
        Me.txt.Size = New System.Drawing.Size(196, 57)
        Me.txt.TabIndex = 2
        Me.txt.Text = "0"
        Me.txt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt.Title = ""
        Me.txt.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txt.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txt.UseDefaultsColors = True
        Me.txt.UseFocusColors = True
        Me.txt.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'imgBox
        '
        Me.imgBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgBox.Location = New System.Drawing.Point(41, 1)
        Me.imgBox.Margin = New System.Windows.Forms.Padding(1)
        Me.imgBox.Name = "imgBox"
        Me.imgBox.Size = New System.Drawing.Size(41, 61)
        Me.imgBox.TabIndex = 3
        Me.imgBox.TabStop = False
        '
        'Counter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tbAll)
        Me.Name = "Counter"
        Me.Size = New System.Drawing.Size(321, 63)
        Me.tbAll.ResumeLayout(False)
        Me.tbAll.PerformLayout()
        CType(Me.imgBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMoveUP As Dramelio.Controls.GAButton
    Friend WithEvents btnMoveDown As Dramelio.Controls.GAButton
    Friend WithEvents txt As Dramelio.Controls.GATextBox
    Friend WithEvents imgBox As System.Windows.Forms.PictureBox

End Class
