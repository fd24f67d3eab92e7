<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InvoiceExpensesBlk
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
        Me.tblExpenses = New System.Windows.Forms.TableLayoutPanel
        Me.lblTemp = New Dramelio.POS.UI.POSLabel
        Me.SuspendLayout()
        '
        'tblExpenses
        '
        Me.tblExpenses.ColumnCount = 2
        Me.tblExpenses.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
        Me.tblExpenses.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.tblExpenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblExpenses.Location = New System.Drawing.Point(0, 0)
        Me.tblExpenses.Padding = New System.Windows.Forms.Padding(0)
        Me.tblExpenses.Margin = tblExpenses.Padding
        Me.tblExpenses.Name = "tblExpenses"
        Me.tblExpenses.RowCount = 1
        Me.tblExpenses.Size = New System.Drawing.Size(150, 150)
        Me.tblExpenses.TabIndex = 23
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = False
        Me.lblTemp.BackColor = System.Drawing.Color.White
        Me.lblTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTemp.ForeColor = System.Drawing.Color.Black
        Me.lblTemp.IsMarked = False
        Me.lblTemp.Location = New System.Drawing.Point(0, 0)
        Me.lblTemp.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Padding = New System.Windows.Forms.Padding(0)
        Me.lblTemp.Size = New System.Drawing.Size(77, 27)
        Me.lblTemp.TabIndex = 24
        Me.lblTemp.Text = "Label2"
        Me.lblTemp.UseCompatibleTextRendering = True
        Me.lblTemp.Visible = False
        '
        'BillExpensesBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblTemp)
        Me.Controls.Add(Me.tblExpenses)
        Me.Name = "BillExpensesBlock"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tblExpenses As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblTemp As Dramelio.POS.UI.POSLabel

End Class
