Partial Class TableButton
    Inherits Dramelio.Controls.gButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMultiCases = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'mnuMultiCases
        '
        Me.mnuMultiCases.Name = "mnuMultiCases"
        '
        'TableButton
        '
        Me.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ForeColor = System.Drawing.Color.White
        Me.Margin = New System.Windows.Forms.Padding(0)
        Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(135, Byte), Integer), CType(CType(215, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(196, Byte), Integer)), System.Drawing.Color.Wheat}
        Parameters.Colors.BorderColor = System.Drawing.Color.Navy
        Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Parameters.FocusColors.BackColors = Nothing
        Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Parameters.MouseDownColors.BackColors = Nothing
        Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Parameters.MouseHoverColors.BackColors = Nothing
        Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Parameters.UseCompatibletextRendering = True
        Parameters.UseMouseDownEffect = True
        RenderType = Dramelio.Controls.ButtonRenderType.OldStyle
        Me.UseCompatibleTextRendering = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents mnuMultiCases As System.Windows.Forms.ContextMenuStrip

End Class
