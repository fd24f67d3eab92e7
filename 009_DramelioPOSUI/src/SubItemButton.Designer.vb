Imports Dramelio.Controls
Partial Class SubItemButton
    Inherits gCheckBox

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        ' 
        'SubItemButton
        ' 
        Me.RenderType = SelectionBoxRenderType.CheckBox
        Me.BackColor = Color.WhiteSmoke
        Me.Parameters.UnCheckedColors.BackColors = New Color() {Color.Silver, Color.LightGray, Color.WhiteSmoke}
        Me.Parameters.UnCheckedColors.BorderColor = Color.LightYellow
        Me.Parameters.MouseHoverColors.BorderColor = Color.Navy
        Me.Checked = False
        Me.Parameters.CheckedColors.BackColors = New Color() {Color.PowderBlue, Color.PowderBlue}
        Me.Parameters.TextTheme.ShadowOpacity = 80
        Me.ForeColor = SystemColors.ControlText
        Me.Parameters.BorderWidth = 1
        Me.TextAlign = ContentAlignment.MiddleLeft
        Me.MinimumSize = New Size(30, 30)
        Me.Size = New Size(104, 30)
        Me.AutoSize = True
        Me.ResumeLayout(False)
    End Sub
End Class
