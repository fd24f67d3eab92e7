<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmControl
    Inherits Dramelio.POS.UI.Forms.frmMasterDialog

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
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel()
        Me.pnlControls = New System.Windows.Forms.Panel()
        Me.flowControls = New System.Windows.Forms.FlowLayoutPanel()
        Me.CloseButton = New Dramelio.Controls.gButton()
        Me.lblCaption = New Dramelio.Controls.gButton()
        Me.pnlFooterControls = New Dramelio.Controls.GradiantPanel()
        Me.tblAll.SuspendLayout()
        Me.pnlControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAll
        '
        Me.tblAll.BackColor = System.Drawing.Color.LightSlateGray
        Me.tblAll.ColumnCount = 2
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAll.Controls.Add(Me.pnlControls, 0, 0)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAll.Location = New System.Drawing.Point(4, 46)
        Me.tblAll.Margin = New System.Windows.Forms.Padding(0)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.Padding = New System.Windows.Forms.Padding(2)
        Me.tblAll.RowCount = 1
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 368.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 368.0!))
        Me.tblAll.Size = New System.Drawing.Size(636, 370)
        Me.tblAll.TabIndex = 1
        '
        'pnlControls
        '
        Me.pnlControls.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tblAll.SetColumnSpan(Me.pnlControls, 2)
        Me.pnlControls.Controls.Add(Me.flowControls)
        Me.pnlControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlControls.Location = New System.Drawing.Point(5, 5)
        Me.pnlControls.Name = "pnlControls"
        Me.pnlControls.Size = New System.Drawing.Size(626, 362)
        Me.pnlControls.TabIndex = 1
        '
        'flowControls
        '
        Me.flowControls.BackColor = System.Drawing.Color.LightSlateGray
        Me.flowControls.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flowControls.Location = New System.Drawing.Point(0, 0)
        Me.flowControls.Margin = New System.Windows.Forms.Padding(1)
        Me.flowControls.Name = "flowControls"
        Me.flowControls.Size = New System.Drawing.Size(624, 360)
        Me.flowControls.TabIndex = 0
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.Color.SlateGray
        Me.CloseButton.BackColor = System.Drawing.Color.SlateGray
        Me.CloseButton.RenderType = Dramelio.Controls.ButtonRenderType.Default
        Me.CloseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CloseButton.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.Color.Black
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.ForeColor = System.Drawing.Color.Black
        Me.CloseButton.Image = Global.Dramelio.POS.UI.Forms.My.Resources.Resources.Close_32
        Me.CloseButton.Location = New System.Drawing.Point(590, 2)
        Me.CloseButton.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CloseButton.MinimumSize = New System.Drawing.Size(30, 30)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Padding = New System.Windows.Forms.Padding(0)
        Me.CloseButton.Size = New System.Drawing.Size(50, 40)
        Me.CloseButton.TabIndex = 0
        '
        'lblCaption
        '
        Me.lblCaption.BackColor = System.Drawing.Color.SlateGray
        Me.lblCaption.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCaption.RenderType = Dramelio.Controls.ButtonRenderType.Corner
        Me.lblCaption.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.LightCenter
        Me.lblCaption.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblCaption.ForeColor = System.Drawing.Color.White
        Me.lblCaption.Location = New System.Drawing.Point(4, 4)
        Me.lblCaption.Margin = New System.Windows.Forms.Padding(0)
        Me.lblCaption.MinimumSize = New System.Drawing.Size(30, 30)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Padding = New System.Windows.Forms.Padding(0)
        Me.lblCaption.Size = New System.Drawing.Size(636, 42)
        Me.lblCaption.TabIndex = 2
        Me.lblCaption.Text = "Please Select"
        Me.lblCaption.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFooterControls
        '
        Me.pnlFooterControls.BackColor = System.Drawing.Color.SlateGray
        Me.pnlFooterControls.Color1 = System.Drawing.Color.LightSlateGray
        Me.pnlFooterControls.Color2 = System.Drawing.Color.Transparent
        Me.pnlFooterControls.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooterControls.GradStyle = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.pnlFooterControls.IsGradiant = False
        Me.pnlFooterControls.Location = New System.Drawing.Point(4, 416)
        Me.pnlFooterControls.Margin = New System.Windows.Forms.Padding(0)
        Me.pnlFooterControls.Name = "pnlFooterControls"
        Me.pnlFooterControls.Size = New System.Drawing.Size(636, 53)
        Me.pnlFooterControls.TabIndex = 5
        '
        'frmControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(644, 473)
        Me.ControlBox = False
        Me.Controls.Add(Me.tblAll)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.lblCaption)
        Me.Controls.Add(Me.pnlFooterControls)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmControl"
        Me.Padding = New System.Windows.Forms.Padding(4)
        Me.ShowIcon = False
        Me.Text = ""
        Me.tblAll.ResumeLayout(False)
        Me.pnlControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents flowControls As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lblCaption As Dramelio.Controls.gButton
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Public WithEvents pnlControls As System.Windows.Forms.Panel
    Public WithEvents pnlFooterControls As Dramelio.Controls.GradiantPanel
    Public WithEvents CloseButton As Dramelio.Controls.gButton
End Class
