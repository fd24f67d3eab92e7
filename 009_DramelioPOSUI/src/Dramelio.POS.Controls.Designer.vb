Imports Dramelio.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class POSAdminButton
    Inherits POSButton

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(POSAdminButton))
        Me.SuspendLayout()
        '
        'POSAdminButton
        '
        Me.BackColor = System.Drawing.Color.LightGray
        Me.FadeApperance.BackColor = System.Drawing.Color.LightGray
        Me.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.FadeApperance.BorderColor = System.Drawing.Color.Black
        Me.FadeApperance.BorderMouseOverColor = System.Drawing.Color.DarkGray
        Me.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.MouseOver
        Me.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.DarkBlue
        Me.FadeApperance.IsFaded = True
        Me.FadeApperance.IsRounded = False
        Me.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Image = CType(resources.GetObject("$this.Image"), System.Drawing.Image)
        Me.MinimumSize = New System.Drawing.Size(30, 30)
        Me.Size = New System.Drawing.Size(104, 54)
        Me.Text = " Tables Layout"
        Me.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ResumeLayout(False)

    End Sub
End Class
