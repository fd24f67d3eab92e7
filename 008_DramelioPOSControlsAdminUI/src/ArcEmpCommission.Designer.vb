<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ArcEmpCommission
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
        Me.components = New System.ComponentModel.Container
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ClosedTbBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.MGDTotals = New Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock
        Me.MDGComm = New Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock
        Me.MultiGridDashBlock1 = New Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ClosedTbBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.MGDTotals, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MDGComm, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MultiGridDashBlock1, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.89074!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(737, 286)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'ClosedTbBS
        '
        Me.ClosedTbBS.DataSource = GetType(Dramelio.Templates.ItemObject)
        '
        'MGDTotals
        '
        Me.MGDTotals.BackColor = System.Drawing.Color.Gainsboro
        Me.MGDTotals.CrReport = Nothing
        Me.MGDTotals.DataSource = Nothing
        Me.MGDTotals.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MGDTotals.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MGDTotals.Location = New System.Drawing.Point(3, 3)
        Me.MGDTotals.Name = "MGDTotals"
        Me.MGDTotals.Options = Nothing
        Me.MGDTotals.ShowFooter = False
        Me.MGDTotals.Size = New System.Drawing.Size(239, 280)
        Me.MGDTotals.TabIndex = 6
        Me.MGDTotals.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.None
        Me.MGDTotals.TitleText = "Best Selling Items"
        '
        'MDGComm
        '
        Me.MDGComm.BackColor = System.Drawing.Color.Gainsboro
        Me.MDGComm.CrReport = Nothing
        Me.MDGComm.DataSource = Nothing
        Me.MDGComm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MDGComm.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDGComm.Location = New System.Drawing.Point(493, 3)
        Me.MDGComm.Name = "MDGComm"
        Me.MDGComm.Options = Nothing
        Me.MDGComm.ShowFooter = False
        Me.MDGComm.Size = New System.Drawing.Size(241, 280)
        Me.MDGComm.TabIndex = 5
        Me.MDGComm.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.None
        Me.MDGComm.TitleText = "Best Selling Items"
        '
        'MultiGridDashBlock1
        '
        Me.MultiGridDashBlock1.BackColor = System.Drawing.Color.Gainsboro
        Me.MultiGridDashBlock1.CrReport = Nothing
        Me.MultiGridDashBlock1.DataSource = Nothing
        Me.MultiGridDashBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MultiGridDashBlock1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiGridDashBlock1.Location = New System.Drawing.Point(248, 3)
        Me.MultiGridDashBlock1.Name = "MultiGridDashBlock1"
        Me.MultiGridDashBlock1.Options = Nothing
        Me.MultiGridDashBlock1.ShowFooter = False
        Me.MultiGridDashBlock1.Size = New System.Drawing.Size(239, 280)
        Me.MultiGridDashBlock1.TabIndex = 4
        Me.MultiGridDashBlock1.TemplateType = Dramelio.POS.Controls.Admin.UI.BaseDashBoardBlock.DashBordTemplate.None
        Me.MultiGridDashBlock1.TitleText = "Best Selling Items"
        '
        'ArcEmpCommission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ArcEmpCommission"
        Me.Size = New System.Drawing.Size(737, 286)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.ClosedTbBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ClosedTbBS As System.Windows.Forms.BindingSource
    Friend WithEvents MultiGridDashBlock1 As Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock
    Friend WithEvents MDGComm As Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock
    Friend WithEvents MGDTotals As Dramelio.POS.Controls.Admin.UI.MultiGridDashBlock

End Class
