<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainNavigator
    Inherits System.Windows.Forms.SplitContainer

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private WithEvents HeaderPanel As System.Windows.Forms.Panel
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainNavigator))
        Me.HeaderPanel = New System.Windows.Forms.Panel()
        Me.Title = New System.Windows.Forms.Label()
        Me.lblElp = New System.Windows.Forms.Label()
        Me.LblCol = New System.Windows.Forms.Label()
        Me.HeaderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderPanel
        '
        Me.HeaderPanel.BackgroundImage = CType(resources.GetObject("HeaderPanel.BackgroundImage"), System.Drawing.Image)
        Me.HeaderPanel.Controls.Add(Me.Title)
        Me.HeaderPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.HeaderPanel.Location = New System.Drawing.Point(1, 1)
        Me.HeaderPanel.Name = "HeaderPanel"
        Me.HeaderPanel.Size = New System.Drawing.Size(558, 24)
        Me.HeaderPanel.TabIndex = 7
        '
        'Title
        '
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Title.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.ForeColor = System.Drawing.Color.White
        Me.Title.Location = New System.Drawing.Point(2, 3)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(534, 16)
        Me.Title.TabIndex = 0
        Me.Title.Text = "Main Heading Title"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblElp
        '
        Me.lblElp.BackColor = System.Drawing.Color.Transparent
        Me.lblElp.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblElp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElp.ForeColor = System.Drawing.Color.Black
        Me.lblElp.Location = New System.Drawing.Point(2, 3)
        Me.lblElp.Name = "lblElp"
        Me.lblElp.Size = New System.Drawing.Size(25, 25)
        Me.lblElp.TabIndex = 0
        Me.lblElp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblElp.Visible = False
        '
        'LblCol
        '
        Me.LblCol.BackColor = System.Drawing.Color.Transparent
        Me.LblCol.Dock = System.Windows.Forms.DockStyle.Right
        Me.LblCol.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCol.ForeColor = System.Drawing.Color.Black
        Me.LblCol.Location = New System.Drawing.Point(2, 3)
        Me.LblCol.Name = "LblCol"
        Me.LblCol.Size = New System.Drawing.Size(25, 25)
        Me.LblCol.TabIndex = 0
        Me.LblCol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCol.Visible = False
        '
        'MainNavigator
        '
        Me.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitterDistance = 25
        Me.SplitterWidth = 1
        Me.HeaderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Title As System.Windows.Forms.Label
    Private WithEvents lblElp As System.Windows.Forms.Label
    Private WithEvents LblCol As System.Windows.Forms.Label

End Class
