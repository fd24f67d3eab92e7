<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabSelectorScroller
    Inherits System.Windows.Forms.UserControl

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
        Dim ContainerFadeRenderer1 As Dramelio.Controls.ContainerRenders.ContainerFadeRenderer = New Dramelio.Controls.ContainerRenders.ContainerFadeRenderer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ScrollPanel1 = New Dramelio.Controls.ScrollPanel()
        Me.pnlControls = New Dramelio.Controls.GradiantPanel()
        Me.scTb = New Dramelio.Controls.ScrollTableLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.SlateGray
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ScrollPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnlControls)
        Me.SplitContainer1.Size = New System.Drawing.Size(655, 459)
        Me.SplitContainer1.SplitterDistance = 163
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 1
        '
        'ScrollPanel1
        '
        Me.ScrollPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ScrollPanel1.IsVertical = True
        Me.ScrollPanel1.Location = New System.Drawing.Point(0, 0)
        Me.ScrollPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.ScrollPanel1.Name = "ScrollPanel1"
        Me.ScrollPanel1.Size = New System.Drawing.Size(163, 459)
        Me.ScrollPanel1.TabIndex = 1
        Me.ScrollPanel1.bar.CursorColor = System.Drawing.Color.LightGray
        Me.ScrollPanel1.Holder.MoveButtomButton.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray}
        '
        'pnlControls
        '
        Me.pnlControls.BackColor = System.Drawing.Color.SlateGray
        Me.pnlControls.Color1 = System.Drawing.Color.SlateGray
        Me.pnlControls.Color2 = System.Drawing.Color.SlateBlue
        Me.pnlControls.Controls.Add(Me.scTb)
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlControls.GradStyle = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.pnlControls.IsGradiant = False
        Me.pnlControls.Location = New System.Drawing.Point(0, 0)
        Me.pnlControls.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Padding = New System.Windows.Forms.Padding(4)
        Me.pnlControls.Render = ContainerFadeRenderer1
        Me.pnlControls.Size = New System.Drawing.Size(491, 459)
        Me.pnlControls.TabIndex = 0
        Me.pnlControls.Parameters.BorderWidth = 2.0!
        Me.pnlControls.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.WhiteSmoke}
        Me.pnlControls.Parameters.Colors.BorderColor = System.Drawing.Color.Black
        Me.pnlControls.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlControls.Parameters.Colors.DrawLeftBorder = False
        Me.pnlControls.Parameters.MouseHoverColors.BackColors = Nothing
        Me.pnlControls.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.Black
        '
        'scTb
        '
        Me.scTb.BackColor = System.Drawing.Color.Transparent
        Me.scTb.ButtonSize = New System.Drawing.Size(0, 0)
        Me.scTb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scTb.Location = New System.Drawing.Point(4, 4)
        Me.scTb.Name = "scTb"
        Me.scTb.Size = New System.Drawing.Size(483, 451)
        Me.scTb.TabIndex = 0
        '
        'TabSelectorScroller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "TabSelectorScroller"
        Me.Size = New System.Drawing.Size(655, 459)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ScrollPanel1 As Dramelio.Controls.ScrollPanel
    Friend WithEvents pnlControls As Dramelio.Controls.GradiantPanel
    Friend WithEvents scTb As Dramelio.Controls.ScrollTableLayout

End Class
