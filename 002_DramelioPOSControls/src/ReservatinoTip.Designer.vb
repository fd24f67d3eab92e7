<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReservatinoTip
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

    'Control overrides dispose to clean up the component list.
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

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Control Designer
    ' It can be modified using the Control Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReservatinoTip))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblTime = New Dramelio.POS.UI.POSLabel
        Me.lblPPl = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.lblPHoneNo = New Dramelio.POS.UI.POSLabel
        Me.lblName = New Dramelio.POS.UI.POSLabel
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 54.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 84.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTime, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPPl, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblComment, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblPHoneNo, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblName, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 31.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(262, 148)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblTime, 3)
        Me.lblTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTime.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Black
        Me.lblTime.Image = CType(resources.GetObject("lblTime.Image"), System.Drawing.Image)
        Me.lblTime.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTime.IsMarked = False
        Me.lblTime.Location = New System.Drawing.Point(3, 64)
        Me.lblTime.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Padding = New System.Windows.Forms.Padding(0)
        Me.lblTime.Size = New System.Drawing.Size(256, 25)
        Me.lblTime.TabIndex = 15
        Me.lblTime.Text = "Label2"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTime.UseCompatibleTextRendering = True
        '
        'lblPPl
        '
        Me.lblPPl.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblPPl, 3)
        Me.lblPPl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPPl.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPPl.ForeColor = System.Drawing.Color.Black
        Me.lblPPl.Location = New System.Drawing.Point(3, 89)
        Me.lblPPl.Name = "lblPPl"
        Me.lblPPl.Size = New System.Drawing.Size(256, 25)
        Me.lblPPl.TabIndex = 13
        Me.lblPPl.Text = "ppl"
        Me.lblPPl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblComment
        '
        Me.lblComment.AutoSize = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblComment, 4)
        Me.lblComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblComment.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComment.ForeColor = System.Drawing.Color.Black
        Me.lblComment.Location = New System.Drawing.Point(3, 114)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lblComment.Size = New System.Drawing.Size(256, 34)
        Me.lblComment.TabIndex = 11
        Me.lblComment.Text = "Label2"
        '
        'lblPHoneNo
        '
        Me.lblPHoneNo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblPHoneNo, 3)
        Me.lblPHoneNo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPHoneNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPHoneNo.ForeColor = System.Drawing.Color.Black
        Me.lblPHoneNo.Image = CType(resources.GetObject("lblPHoneNo.Image"), System.Drawing.Image)
        Me.lblPHoneNo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPHoneNo.IsMarked = False
        Me.lblPHoneNo.Location = New System.Drawing.Point(3, 33)
        Me.lblPHoneNo.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblPHoneNo.Name = "lblPHoneNo"
        Me.lblPHoneNo.Padding = New System.Windows.Forms.Padding(0)
        Me.lblPHoneNo.Size = New System.Drawing.Size(256, 31)
        Me.lblPHoneNo.TabIndex = 10
        Me.lblPHoneNo.Text = "asdfsd"
        Me.lblPHoneNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblPHoneNo.UseCompatibleTextRendering = True
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblName, 3)
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Image = CType(resources.GetObject("lblName.Image"), System.Drawing.Image)
        Me.lblName.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblName.IsMarked = False
        Me.lblName.Location = New System.Drawing.Point(0, 0)
        Me.lblName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblName.Size = New System.Drawing.Size(262, 33)
        Me.lblName.TabIndex = 8
        Me.lblName.UseCompatibleTextRendering = True
        '
        'ReservatinoTip
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.IgnoreBackGround = True
        Me.Name = "ReservatinoTip"
        Me.Size = New System.Drawing.Size(162, 148)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblName As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblPHoneNo As Dramelio.POS.UI.POSLabel
    Friend WithEvents lblComment As System.Windows.Forms.Label
    Friend WithEvents lblPPl As System.Windows.Forms.Label
    Friend WithEvents lblTime As Dramelio.POS.UI.POSLabel

End Class
