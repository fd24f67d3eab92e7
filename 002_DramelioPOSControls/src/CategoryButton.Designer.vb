<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CategoryButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CategoryButton
        '
        Me.Appearance = System.Windows.Forms.Appearance.Button
        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Parameters.UnCheckedColors.BackColors = New Color() {Color.LightGray, Color.Silver, Color.WhiteSmoke}
        Parameters.UnCheckedColors.BorderColor = Color.Black
        Parameters.UnCheckedColors.ForeColor = Color.Black
        Parameters.CheckedColors.BackColors = New Color() {Color.SlateGray, Color.SlateGray}
        Parameters.CheckedColors.BorderColor = Color.WhiteSmoke
        Parameters.CheckedColors.ForeColor = Color.White
        Me.BackColor = UI.basePOSPreferences.DefaultBackColor
        Parameters.TextTheme.ShadowOpacity = 100
        Parameters.CheckedColors.DrawRightBorder = False
        Parameters.TextTheme.FontOpacity = 255
        Me.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Font = New Font("Tahoma", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.RenderType = Dramelio.Controls.SelectionBoxRenderType.RadioButtonLike
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Size = New System.Drawing.Size(75, 33)
        Me.ResumeLayout(False)
    End Sub

End Class
