<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKeyboardEntry
    Inherits frmMasterDialog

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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.KeyBoard1 = New Dramelio.Controls.KeyBoard()
        Me.PosTextBox1 = New Dramelio.POS.UI.BaseTextBox()
        Me.PosLabel1 = New Dramelio.Controls.gLabel()
        Me.tblStations = New System.Windows.Forms.TableLayoutPanel()
        Me.btnContinue = New Dramelio.Controls.gButton()
        Me.btnCancel = New Dramelio.Controls.gButton()
        Me.panelall = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tblStations.SuspendLayout()
        Me.panelall.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.2197!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 772.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 52.7803!))
        Me.TableLayoutPanel1.Controls.Add(Me.KeyBoard1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PosTextBox1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.tblStations, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 141.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 256.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 61.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(809, 496)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'KeyBoard1
        '
        Me.KeyBoard1.BackColor = System.Drawing.Color.Transparent
        Me.KeyBoard1.ColorStyle = Dramelio.Controls.FadedColorStyle.extraContrast
        Me.KeyBoard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.KeyBoard1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoard1.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.plain
        Me.KeyBoard1.KeysBackColor = System.Drawing.Color.Transparent
        Me.KeyBoard1.KeysBackColor2 = System.Drawing.Color.Black
        Me.KeyBoard1.KeysCheckedColor = System.Drawing.Color.SlateGray
        Me.KeyBoard1.KeysFont = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyBoard1.KeysForeColor = System.Drawing.Color.Black
        Me.KeyBoard1.KeysFunctionColor1 = System.Drawing.Color.Navy
        Me.KeyBoard1.KeysFunctionColor2 = System.Drawing.Color.Transparent
        Me.KeyBoard1.KeysTransparentPercentage = 50
        Me.KeyBoard1.KeysUnCheckedColor = System.Drawing.Color.Maroon
        Me.KeyBoard1.Location = New System.Drawing.Point(20, 180)
        Me.KeyBoard1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.KeyBoard1.Name = "KeyBoard1"
        Me.KeyBoard1.SendMainFunctionKeys = True
        Me.KeyBoard1.ShowColorChanger = False
        Me.KeyBoard1.ShowEscape = False
        Me.KeyBoard1.Size = New System.Drawing.Size(766, 248)
        Me.KeyBoard1.TabIndex = 0
        Me.KeyBoard1.Toggled = False
        '
        'PosTextBox1
        '
        Me.PosTextBox1.CustomFormat = Nothing
        Me.PosTextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosTextBox1.FocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.FocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.IsMarked = False
        Me.PosTextBox1.KeyboardFormTitle = Nothing
        Me.PosTextBox1.Location = New System.Drawing.Point(20, 39)
        Me.PosTextBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PosTextBox1.Multiline = True
        Me.PosTextBox1.Name = "PosTextBox1"
        Me.PosTextBox1.NotFocussedColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.PosTextBox1.OpenKeybaordOnFocus = False
        Me.PosTextBox1.Size = New System.Drawing.Size(766, 133)
        Me.PosTextBox1.TabIndex = 1
        Me.PosTextBox1.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PosTextBox1.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.PosTextBox1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PosLabel1
        '
        Me.PosLabel1.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.PosLabel1, 3)
        Me.PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.faintContrast
        Me.PosLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PosLabel1.ForeColor = System.Drawing.Color.White
        Me.PosLabel1.Location = New System.Drawing.Point(3, 0)
        Me.PosLabel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel1.Name = "PosLabel1"
        Me.PosLabel1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel1.Size = New System.Drawing.Size(803, 35)
        Me.PosLabel1.TabIndex = 2
        Me.PosLabel1.UseCompatibleTextRendering = True
        '
        'tblStations
        '
        Me.tblStations.ColumnCount = 2
        Me.tblStations.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblStations.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblStations.Controls.Add(Me.btnContinue, 1, 0)
        Me.tblStations.Controls.Add(Me.btnCancel, 0, 0)
        Me.tblStations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblStations.Location = New System.Drawing.Point(20, 438)
        Me.tblStations.Name = "TableLayoutPanel2"
        Me.tblStations.RowCount = 1
        Me.tblStations.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblStations.Size = New System.Drawing.Size(766, 55)
        Me.tblStations.TabIndex = 3
        '
        'btnContinue
        '
        Me.btnContinue.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnContinue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnContinue.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ultraContrast
        Me.btnContinue.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContinue.RenderType = Dramelio.Controls.ButtonRenderType.Progressive
        Me.btnContinue.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.ForeColor = System.Drawing.Color.White
        Me.btnContinue.Location = New System.Drawing.Point(386, 0)
        Me.btnContinue.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Padding = New System.Windows.Forms.Padding(0)
        Me.btnContinue.Size = New System.Drawing.Size(377, 55)
        Me.btnContinue.TabIndex = 1
        Me.btnContinue.Text = "Continue"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnCancel.RenderType = Dramelio.Controls.ButtonRenderType.Progressive
        Me.btnCancel.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ultraFaintContrast
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(3, 0)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(377, 55)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'panelall
        '
        Me.panelall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelall.Controls.Add(Me.TableLayoutPanel1)
        Me.panelall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelall.Location = New System.Drawing.Point(0, 0)
        Me.panelall.Name = "panelall"
        Me.panelall.Size = New System.Drawing.Size(811, 498)
        Me.panelall.TabIndex = 0
        '
        'frmKeyboardEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(811, 498)
        Me.Controls.Add(Me.panelall)
        Me.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmKeyboardEntry"
        Me.Text = "Keyboard Entry"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tblStations.ResumeLayout(False)
        Me.panelall.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KeyBoard1 As Dramelio.Controls.KeyBoard
    Public WithEvents PosTextBox1 As Dramelio.POS.UI.BaseTextBox
    Friend WithEvents panelall As System.Windows.Forms.Panel
    Public WithEvents PosLabel1 As Dramelio.Controls.gLabel
    Friend WithEvents tblStations As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As Dramelio.Controls.gButton
    Friend WithEvents btnContinue As Dramelio.Controls.gButton
End Class
