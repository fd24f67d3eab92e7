<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeltevelTabPages
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeltevelTabPages))
        Me.Navigator = New System.Windows.Forms.ToolStrip()
        Me.TabsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CloseActiveTabToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllTabsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllButThisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndCloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TSBx = New System.Windows.Forms.ToolStripButton()
        Me.TSb = New System.Windows.Forms.ToolStripButton()
        Me.lbl2 = New System.Windows.Forms.LinkLabel()
        Me.lblProjectName = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Navigator.SuspendLayout()
        Me.TabsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'Navigator
        '
        Me.Navigator.AutoSize = False
        Me.Navigator.BackColor = System.Drawing.SystemColors.Control
        Me.Navigator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Navigator.ContextMenuStrip = Me.TabsMenu
        Me.Navigator.Font = New System.Drawing.Font("Verdana", 7.0!)
        Me.Navigator.GripMargin = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.Navigator.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Navigator.ImageScalingSize = New System.Drawing.Size(20, 25)
        Me.Navigator.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.TSBx})
        Me.Navigator.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.Navigator.Location = New System.Drawing.Point(0, 0)
        Me.Navigator.Name = "Navigator"
        Me.Navigator.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.Navigator.Size = New System.Drawing.Size(698, 22)
        Me.Navigator.Stretch = True
        Me.Navigator.TabIndex = 1
        '
        'TabsMenu
        '
        Me.TabsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseActiveTabToolStripMenuItem, Me.CloseAllTabsToolStripMenuItem, Me.CloseAllButThisToolStripMenuItem, Me.ToolStripMenuItem1, Me.SaveToolStripMenuItem, Me.SaveAndCloseToolStripMenuItem, Me.PrintToolStripMenuItem})
        Me.TabsMenu.Name = "TabsMenu"
        Me.TabsMenu.Size = New System.Drawing.Size(156, 142)
        '
        'CloseActiveTabToolStripMenuItem
        '
        Me.CloseActiveTabToolStripMenuItem.Image = CType(resources.GetObject("CloseActiveTabToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseActiveTabToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.CloseActiveTabToolStripMenuItem.Name = "CloseActiveTabToolStripMenuItem"
        Me.CloseActiveTabToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CloseActiveTabToolStripMenuItem.Text = "Close Active Tab"
        '
        'CloseAllTabsToolStripMenuItem
        '
        Me.CloseAllTabsToolStripMenuItem.Image = CType(resources.GetObject("CloseAllTabsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseAllTabsToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.CloseAllTabsToolStripMenuItem.Name = "CloseAllTabsToolStripMenuItem"
        Me.CloseAllTabsToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CloseAllTabsToolStripMenuItem.Text = "Close All Tabs"
        '
        'CloseAllButThisToolStripMenuItem
        '
        Me.CloseAllButThisToolStripMenuItem.Image = CType(resources.GetObject("CloseAllButThisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CloseAllButThisToolStripMenuItem.Name = "CloseAllButThisToolStripMenuItem"
        Me.CloseAllButThisToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CloseAllButThisToolStripMenuItem.Text = "Close All But This"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(152, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAndCloseToolStripMenuItem
        '
        Me.SaveAndCloseToolStripMenuItem.Image = CType(resources.GetObject("SaveAndCloseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveAndCloseToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SaveAndCloseToolStripMenuItem.Name = "SaveAndCloseToolStripMenuItem"
        Me.SaveAndCloseToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.SaveAndCloseToolStripMenuItem.Text = "Save And Close"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "X"
        '
        'TSBx
        '
        Me.TSBx.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TSBx.Image = CType(resources.GetObject("TSBx.Image"), System.Drawing.Image)
        Me.TSBx.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TSBx.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TSBx.Margin = New System.Windows.Forms.Padding(0)
        Me.TSBx.Name = "TSBx"
        Me.TSBx.Size = New System.Drawing.Size(91, 22)
        Me.TSBx.Text = "frmMain.vb"
        Me.TSBx.Visible = False
        '
        'TSb
        '
        Me.TSb.Name = "TSb"
        Me.TSb.Size = New System.Drawing.Size(23, 23)
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.BackColor = System.Drawing.Color.White
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl2.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.lbl2.LinkColor = System.Drawing.Color.Blue
        Me.lbl2.Location = New System.Drawing.Point(517, 424)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl2.Size = New System.Drawing.Size(100, 15)
        Me.lbl2.TabIndex = 3
        Me.lbl2.TabStop = True
        Me.lbl2.Text = "www.dramelio.example"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl2.UseMnemonic = False
        Me.lbl2.Visible = False
        Me.lbl2.VisitedLinkColor = System.Drawing.Color.Maroon
        '
        'lblProjectName
        '
        Me.lblProjectName.AutoSize = True
        Me.lblProjectName.BackColor = System.Drawing.Color.White
        Me.lblProjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProjectName.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblProjectName.Location = New System.Drawing.Point(515, 382)
        Me.lblProjectName.Name = "lblProjectName"
        Me.lblProjectName.Size = New System.Drawing.Size(139, 19)
        Me.lblProjectName.TabIndex = 1
        Me.lblProjectName.Text = "Dramelio Project"
        Me.lblProjectName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl1
        '
        Me.lbl1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl1.AutoSize = True
        Me.lbl1.BackColor = System.Drawing.Color.White
        Me.lbl1.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.lbl1.Location = New System.Drawing.Point(516, 411)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(97, 13)
        Me.lbl1.TabIndex = 0
        Me.lbl1.Text = "Dramelio Group"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(23, 424)
        Me.Panel1.TabIndex = 4
        Me.Panel1.Visible = False
        '
        'WeltevelTabPages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.Navigator)
        Me.Controls.Add(Me.lblProjectName)
        Me.Controls.Add(Me.lbl1)
        Me.Name = "WeltevelTabPages"
        Me.Size = New System.Drawing.Size(698, 446)
        Me.Navigator.ResumeLayout(False)
        Me.Navigator.PerformLayout()
        Me.TabsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WeltevelPage1 As WeltevelPage
    Friend WithEvents Navigator As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSb As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBx As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CloseAllTabsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseActiveTabToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblProjectName As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.LinkLabel
    Friend WithEvents CloseAllButThisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAndCloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
