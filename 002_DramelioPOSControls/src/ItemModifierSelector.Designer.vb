<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemModifierSelector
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
        Me.tblItemsOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.lblOptionName = New Dramelio.Controls.gLabel()
        Me.tbl = New Dramelio.Controls.ScrollPanel()
        Me.tblItemsOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblItemsOptions
        '
        Me.tblItemsOptions.ColumnCount = 1
        Me.tblItemsOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblItemsOptions.Controls.Add(Me.lblOptionName, 0, 0)
        Me.tblItemsOptions.Controls.Add(Me.tbl, 0, 1)
        Me.tblItemsOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblItemsOptions.Location = New System.Drawing.Point(0, 0)
        Me.tblItemsOptions.Margin = New System.Windows.Forms.Padding(1)
        Me.tblItemsOptions.Name = "tblItemsOptions"
        Me.tblItemsOptions.RowCount = 2
        Me.tblItemsOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.tblItemsOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblItemsOptions.Size = New System.Drawing.Size(250, 80)
        Me.tblItemsOptions.TabIndex = 0
        '
        'lblOptionName
        '
        Me.lblOptionName.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.lblOptionName.CustomFormat = Nothing
        Me.lblOptionName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblOptionName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblOptionName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptionName.Location = New System.Drawing.Point(0, 0)
        Me.lblOptionName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblOptionName.Name = "lblOptionName"
        Me.lblOptionName.Numeric = False
        Me.lblOptionName.Parameters.BorderWidth = 0.0!
        Me.lblOptionName.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))}
        Me.lblOptionName.Parameters.Colors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblOptionName.Parameters.Colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOptionName.Parameters.FocusColors.BackColors = Nothing
        Me.lblOptionName.Parameters.FocusColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblOptionName.Parameters.MouseDownColors.BackColors = Nothing
        Me.lblOptionName.Parameters.MouseDownColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblOptionName.Parameters.MouseHoverColors.BackColors = Nothing
        Me.lblOptionName.Parameters.MouseHoverColors.BorderStyle = System.Windows.Forms.ButtonBorderStyle.Solid
        Me.lblOptionName.Parameters.UseCompatibletextRendering = True
        Me.lblOptionName.RenderType = Dramelio.Controls.ButtonRenderType.XPOrangeStyle
        Me.lblOptionName.SelectionStart = 0
        Me.lblOptionName.Size = New System.Drawing.Size(250, 23)
        Me.lblOptionName.TabIndex = 8
        Me.lblOptionName.Text = "ddd"
        Me.lblOptionName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.lblOptionName.WaterMarkText = Nothing
        '
        'tbl
        '
        Me.tbl.BarSize = New System.Drawing.Size(7, 7)
        Me.tbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl.HideScrollBar = True
        Me.tbl.Location = New System.Drawing.Point(0, 23)
        Me.tbl.Margin = New System.Windows.Forms.Padding(0)
        Me.tbl.Name = "tbl"
        Me.tbl.Size = New System.Drawing.Size(250, 57)
        Me.tbl.TabIndex = 9
        Me.tbl.UseOneScrollButton = True
        '
        'ItemModifierSelector
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(131, Byte), Integer))
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.tblItemsOptions)
        Me.Name = "ItemModifierSelector"
        Me.Size = New System.Drawing.Size(250, 80)
        Me.tblItemsOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblItemsOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblOptionName As Dramelio.Controls.gLabel
    Friend WithEvents tbl As Dramelio.Controls.ScrollPanel
End Class
