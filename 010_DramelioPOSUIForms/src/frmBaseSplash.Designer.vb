<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBaseSplash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.SpBar = New POSProgressBar()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 186)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(444, 19)
        Me.Label1.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.Color.Transparent
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatus.Location = New System.Drawing.Point(0, 130)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(444, 21)
        Me.lblStatus.TabIndex = 10
        Me.lblStatus.Text = "..."
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SpBar
        '
        Me.SpBar.BackgroundImage = Nothing
        Me.SpBar.BackgroundImageLayout = Nothing
        Me.SpBar.BorderSides = System.Windows.Forms.Border3DSide.All
        Me.SpBar.BorderStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.SpBar.ContextMenuStrip = Nothing
        Me.SpBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.SpBar.ForeColor = System.Drawing.Color.White
        Me.SpBar.GradientColor1 = System.Drawing.Color.PaleGreen
        Me.SpBar.GradientColor2 = System.Drawing.Color.LimeGreen
        Me.SpBar.GradientMode = POSProgressBar.GradientModeEnum.Vertical
        Me.SpBar.GradientPreset = POSProgressBar.GradientPresetEnum.Lime
        Me.SpBar.Location = New System.Drawing.Point(0, 151)
        Me.SpBar.Margin = Nothing
        Me.SpBar.Maximum = 13
        Me.SpBar.Name = "SpBar"
        Me.SpBar.OverlayStyle = POSProgressBar.OverlayStyleEnum.Text
        Me.SpBar.OverLayText = Nothing
        Me.SpBar.RoundCorners = True
        Me.SpBar.Segmented = False
        Me.SpBar.SegmentGap = 1
        Me.SpBar.SegmentSize = 6
        Me.SpBar.Size = New System.Drawing.Size(444, 35)
        Me.SpBar.TabIndex = 9
        Me.SpBar.TextAlign = POSProgressBar.TextAlignEnum.Left
        Me.SpBar.Value = 0
        '
        'frmBaseSplash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 205)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SpBar)
        Me.Controls.Add(Me.lblStatus)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximumSize = New System.Drawing.Size(452, 232)
        Me.MinimumSize = New System.Drawing.Size(452, 232)
        Me.Name = "frmBaseSplash"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents SpBar As POSProgressBar
End Class
