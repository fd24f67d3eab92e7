Imports System
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminEmps
    Inherits Dramelio.POS.UI.Forms.frmMaster

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing
    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            If disposing AndAlso (Not components Is Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Windows Form Designer generated code"

    ''' <summary>
    ''' This method is required for Windows Forms designer support.
    ''' Do not change the method contents inside the source code editor. The Forms designer might
    ''' not be able to load this method if it was changed manually.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.AutoScaleDimensions = New SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ECenter = New Dramelio.POS.Controls.EmpCenterBlk()
        Me.BackColor = Color.SlateGray
        Me.ClientSize = New Size(910, 436)
        Me.ECenter.Dock = DockStyle.Fill
        Me.Controls.Add(Me.ECenter)
        Me.Margin = New Padding(5, 3, 5, 3)
        Me.Name = "frmAdminEmps"
        Me.Text = "Employees"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents ECenter As Dramelio.POS.Controls.EmpCenterBlk


End Class
