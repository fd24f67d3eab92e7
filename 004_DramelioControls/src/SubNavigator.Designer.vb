<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SubNavigator
    Inherits System.Windows.Forms.Panel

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SubNavigator))
        Me.HeaderLine = New System.Windows.Forms.Label()
        Me.Title = New System.Windows.Forms.Label()
        Me.headerPanel = New System.Windows.Forms.Panel()
        Me.LblCol = New System.Windows.Forms.Label()
        Me.lblElp = New System.Windows.Forms.Label()
        Me.headerPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'HeaderLine
        '
        Me.HeaderLine.BackColor = System.Drawing.Color.Navy
        Me.HeaderLine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HeaderLine.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.HeaderLine.Location = New System.Drawing.Point(0, 19)
        Me.HeaderLine.Name = "HeaderLine"
        Me.HeaderLine.Size = New System.Drawing.Size(344, 1)
        Me.HeaderLine.TabIndex = 1
        '
        'Title
        '
        Me.Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Title.BackColor = System.Drawing.Color.Transparent
        Me.Title.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Title.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.ForeColor = System.Drawing.Color.Black
        Me.Title.Location = New System.Drawing.Point(2, 3)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(322, 16)
        Me.Title.TabIndex = 0
        Me.Title.Text = "SubHeading Title"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'headerPanel
        '
        Me.headerPanel.BackgroundImage = CType(resources.GetObject("headerPanel.BackgroundImage"), System.Drawing.Image)
        Me.headerPanel.Controls.Add(Me.Title)
        Me.headerPanel.Controls.Add(Me.HeaderLine)
        Me.headerPanel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.headerPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.headerPanel.Location = New System.Drawing.Point(0, 0)
        Me.headerPanel.Name = "headerPanel"
        Me.headerPanel.Size = New System.Drawing.Size(344, 20)
        Me.headerPanel.TabIndex = 0
        '
        'LblCol
        '
        Me.LblCol.BackColor = System.Drawing.Color.Transparent
        Me.LblCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblCol.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblCol.ForeColor = System.Drawing.Color.Black
        Me.LblCol.Location = New System.Drawing.Point(2, 3)
        Me.LblCol.Name = "LblCol"
        Me.LblCol.Size = New System.Drawing.Size(25, 24)
        Me.LblCol.TabIndex = 0
        Me.LblCol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblCol.Visible = False
        '
        'lblElp
        '
        Me.lblElp.BackColor = System.Drawing.Color.Transparent
        Me.lblElp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblElp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblElp.ForeColor = System.Drawing.Color.Black
        Me.lblElp.Location = New System.Drawing.Point(2, 3)
        Me.lblElp.Name = "lblElp"
        Me.lblElp.Size = New System.Drawing.Size(25, 24)
        Me.lblElp.TabIndex = 0
        Me.lblElp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SubNavigator
        '
        Me.headerPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents HeaderLine As System.Windows.Forms.Label
    Private WithEvents Title As System.Windows.Forms.Label
    Private WithEvents headerPanel As System.Windows.Forms.Panel
    Private WithEvents LblCol As System.Windows.Forms.Label
    Private WithEvents lblElp As System.Windows.Forms.Label

End Class
