<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartDashBlock
    Inherits BaseDashBoardBlock

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ChartCTl = New ZedGraph.ZedGraphControl
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.ChartCTl)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(4, 33)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(484, 271)
        Me.Panel1.TabIndex = 1
        '
        'ChartCTl
        '
        Me.ChartCTl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChartCTl.Location = New System.Drawing.Point(0, 0)
        Me.ChartCTl.Name = "ChartCTl"
        Me.ChartCTl.ScrollGrace = 0
        Me.ChartCTl.ScrollMaxX = 0
        Me.ChartCTl.ScrollMaxY = 0
        Me.ChartCTl.ScrollMaxY2 = 0
        Me.ChartCTl.ScrollMinX = 0
        Me.ChartCTl.ScrollMinY = 0
        Me.ChartCTl.ScrollMinY2 = 0
        Me.ChartCTl.Size = New System.Drawing.Size(484, 271)
        Me.ChartCTl.TabIndex = 0
        '
        'ChartDashBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.MyPanel = Me.Panel1
        Me.Name = "ChartDashBlock"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ChartCTl As ZedGraph.ZedGraphControl

End Class
