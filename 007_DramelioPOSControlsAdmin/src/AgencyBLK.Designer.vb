<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AgencyBLK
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim AgencyNameLabel As System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.txtAgencyName = New System.Windows.Forms.TextBox
        Me.AgencyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        AgencyNameLabel = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.AgencyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(AgencyNameLabel, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.txtAgencyName, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 7
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(750, 336)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'AgencyNameLabel
        '
        AgencyNameLabel.Anchor = System.Windows.Forms.AnchorStyles.Left
        AgencyNameLabel.AutoSize = True
        AgencyNameLabel.Location = New System.Drawing.Point(3, 42)
        AgencyNameLabel.Name = "Label1"
        AgencyNameLabel.Size = New System.Drawing.Size(97, 14)
        AgencyNameLabel.TabIndex = 0
        AgencyNameLabel.Text = "Agency Name:"
        '
        'txtAgencyName
        '
        Me.txtAgencyName.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.AgencyBindingSource, "AgencyName", True))
        Me.txtAgencyName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtAgencyName.Location = New System.Drawing.Point(153, 38)
        Me.txtAgencyName.Name = "txtAgencyName"
        Me.txtAgencyName.Size = New System.Drawing.Size(594, 22)
        Me.txtAgencyName.TabIndex = 1
        '
        'AgencyBindingSource
        '
        Me.AgencyBindingSource.DataSource = GetType(Dramelio.Financial.Agency)
        '
        'AgencyBLK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "AgencyBLK"
        Me.Size = New System.Drawing.Size(750, 336)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.AgencyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents txtAgencyName As System.Windows.Forms.TextBox
    Friend WithEvents AgencyBindingSource As System.Windows.Forms.BindingSource

End Class
