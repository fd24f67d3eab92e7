<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportSelectorBlock
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Me.LV = New System.Windows.Forms.TreeView
        Me.PosButton1 = New Dramelio.POS.UI.POSButton
        Me.SuspendLayout()
        '
        'LV
        '
        Me.LV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LV.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LV.FullRowSelect = True
        Me.LV.HideSelection = False
        Me.LV.Location = New System.Drawing.Point(0, 0)
        Me.LV.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.LV.Name = "LV"
        Me.LV.Size = New System.Drawing.Size(628, 390)
        Me.LV.TabIndex = 10
        '
        'PosButton1
        '
        Me.PosButton1.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PosButton1.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.PosButton1.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PosButton1.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.All_Glossy
        Me.PosButton1.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.PosButton1.FadeApperance.IsFaded = True
        Me.PosButton1.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PosButton1.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.PosButton1.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.PosButton1.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosButton1.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.PosButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PosButton1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosButton1.ForeColor = System.Drawing.Color.White
        Me.PosButton1.Location = New System.Drawing.Point(0, 390)
        Me.PosButton1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosButton1.Name = "PosButton1"
        Me.PosButton1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosButton1.Size = New System.Drawing.Size(628, 39)
        Me.PosButton1.TabIndex = 11
        Me.PosButton1.Text = "Cancel"
        '
        'ReportSelectorBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LV)
        Me.Controls.Add(Me.PosButton1)
        Me.Name = "ReportSelectorBlock"
        Me.Size = New System.Drawing.Size(628, 429)
        Me.Controls.SetChildIndex(Me.PosButton1, 0)
        Me.Controls.SetChildIndex(Me.LV, 0)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LV As System.Windows.Forms.TreeView
    Friend WithEvents PosButton1 As Dramelio.POS.UI.POSButton

End Class
