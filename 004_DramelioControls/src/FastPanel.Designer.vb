Imports System
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FastPanel
    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (components IsNot Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(FastPanel))
        Me.Lbl = New Dramelio.Controls.VerticalLabel()
        Me.pnl = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'Lbl
        '
        Me.Lbl.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl.Image = CType(resources.GetObject("Lbl.Image"), System.Drawing.Image)
        Me.Lbl.ImageHeight = 18
        Me.Lbl.ImageWidth = 22
        Me.Lbl.Location = New System.Drawing.Point(0, 0)
        Me.Lbl.Name = "Lbl"
        Me.Lbl.Size = New System.Drawing.Size(24, 100)
        Me.Lbl.TabIndex = 0
        Me.Lbl.VText = "VerticalLabel1"
        '
        'pnl
        '
        Me.pnl.Location = New System.Drawing.Point(0, 0)
        Me.pnl.Name = "pnl"
        Me.pnl.Size = New System.Drawing.Size(200, 100)
        Me.pnl.TabIndex = 0
        '
        'FastPanel
        '
        Me.Size = New System.Drawing.Size(23, 22)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl As Dramelio.Controls.VerticalLabel
    Friend WithEvents pnl As System.Windows.Forms.Panel

End Class
