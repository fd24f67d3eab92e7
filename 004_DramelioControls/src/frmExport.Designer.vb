<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SavDig = New System.Windows.Forms.SaveFileDialog()
        Me.OpnDig = New System.Windows.Forms.OpenFileDialog()
        Me.btnBrwose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.RdDelm = New System.Windows.Forms.RadioButton()
        Me.RdXML = New System.Windows.Forms.RadioButton()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.RdExcel = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'SavDig
        '
        Me.SavDig.Filter = "(*.txt)|*.txt|(*.xsl)|*.xsl"
        '
        'OpnDig
        '
        Me.OpnDig.FileName = "OpenFileDialog1"
        '
        'btnBrwose
        '
        Me.btnBrwose.Location = New System.Drawing.Point(381, 12)
        Me.btnBrwose.Name = "btnBrwose"
        Me.btnBrwose.Size = New System.Drawing.Size(67, 24)
        Me.btnBrwose.TabIndex = 0
        Me.btnBrwose.Text = "Browse"
        Me.btnBrwose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "File Name :"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(78, 12)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(297, 20)
        Me.txtFileName.TabIndex = 2
        '
        'RdDelm
        '
        Me.RdDelm.AutoSize = True
        Me.RdDelm.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.RdDelm.Checked = True
        Me.RdDelm.Location = New System.Drawing.Point(78, 38)
        Me.RdDelm.Name = "RdDelm"
        Me.RdDelm.Size = New System.Drawing.Size(169, 43)
        Me.RdDelm.TabIndex = 3
        Me.RdDelm.TabStop = True
        Me.RdDelm.Text = "Delimited Text Files" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Column Separtion By Comma ," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Row Separtaion By CR/LF."
        Me.RdDelm.UseVisualStyleBackColor = True
        '
        'RdXML
        '
        Me.RdXML.AutoSize = True
        Me.RdXML.Location = New System.Drawing.Point(78, 110)
        Me.RdXML.Name = "RdXML"
        Me.RdXML.Size = New System.Drawing.Size(44, 17)
        Me.RdXML.TabIndex = 4
        Me.RdXML.Text = "XML"
        Me.RdXML.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(308, 135)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(67, 24)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(381, 135)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(67, 24)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'RdExcel
        '
        Me.RdExcel.AutoSize = True
        Me.RdExcel.Location = New System.Drawing.Point(78, 87)
        Me.RdExcel.Name = "RdExcel"
        Me.RdExcel.Size = New System.Drawing.Size(81, 17)
        Me.RdExcel.TabIndex = 7
        Me.RdExcel.Text = "Excel Sheet"
        Me.RdExcel.UseVisualStyleBackColor = True
        '
        'frmExport
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(452, 164)
        Me.Controls.Add(Me.RdExcel)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.RdXML)
        Me.Controls.Add(Me.RdDelm)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBrwose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Data "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SavDig As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpnDig As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrwose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents RdDelm As System.Windows.Forms.RadioButton
    Friend WithEvents RdXML As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents RdExcel As System.Windows.Forms.RadioButton
End Class
