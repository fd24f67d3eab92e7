<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntry
    Inherits Dramelio.POS.UI.Forms.frmMaster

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
        Me.components = New System.ComponentModel.Container()
        Me.CaseItemsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Options = New CaseItemOptions()
        CType(Me.CaseItemsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CaseItemsBindingSource
        '
        Me.CaseItemsBindingSource.DataSource = GetType(Dramelio.Order.OrderItems.CaseItemCollection)
        '
        'Options
        '
        Me.Options.Attached = False
        Me.Options.BackColor = System.Drawing.Color.SlateGray
        Me.Options.Comment = ""
        Me.Options.DialogResult = System.Windows.Forms.DialogResult.None
        Me.Options.dirty = False
        Me.Options.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Options.IgnoreBackGround = False
        Me.Options.IsMarked = False
        Me.Options.Location = New System.Drawing.Point(0, 0)
        Me.Options.Margin = New System.Windows.Forms.Padding(4)
        Me.Options.Mode = CaseItemOptions.CaseItemOptionLayoutMode.SubItems
        Me.Options.Name = "Options"
        Me.Options.ShowDelete = False
        Me.Options.ShowSaveClose = True
        Me.Options.ShowSaveNew = True
        Me.Options.Size = New System.Drawing.Size(986, 612)
        Me.Options.TabIndex = 0
        Me.Options.ThemeObjectKey = Nothing
        '
        'frmEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.ClientSize = New System.Drawing.Size(986, 612)
        Me.Controls.Add(Me.Options)
        Me.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmEntry"
        Me.Text = "frmEntry"
        CType(Me.CaseItemsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CaseItemsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Options As CaseItemOptions
End Class
