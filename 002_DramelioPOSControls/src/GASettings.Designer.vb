<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GASettings
    Inherits Dramelio.POS.UI.POSDataGrid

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
        Me.SettingsBs = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.SettingsBs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RowTemplate
        '
        Me.RowTemplate.Height = 28
        CType(Me.SettingsBs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SettingsBs As System.Windows.Forms.BindingSource
    Friend WithEvents TheNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents theValue2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TheValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
