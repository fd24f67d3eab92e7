<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectorV3
    Inherits System.Windows.Forms.UserControl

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
        Me.Panel1 = New Dramelio.Controls.ScrollTableLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.ButtonMargin = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.Panel1.ButtonPadding = New System.Windows.Forms.Padding(0, 0, 0, 0)
        Me.Panel1.ButtonSize = New System.Drawing.Size(0, 0)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.ShowAlphabetBar = True
        Me.Panel1.ShowMoveButtons = True
        Me.Panel1.EnableSmoothScroll = True
        Me.Panel1.Size = New System.Drawing.Size(432, 373)
        Me.Panel1.TabIndex = 0
        '
        'SelectorV3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "SelectorV3"
        Me.Size = New System.Drawing.Size(432, 373)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As Dramelio.Controls.ScrollTableLayout


End Class
