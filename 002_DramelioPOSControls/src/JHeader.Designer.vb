<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JHeader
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(JHeader))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblTableName = New Dramelio.Controls.gLabel()
        Me.lblInfo = New Dramelio.Controls.gButton()
        Me.lblGuestCount = New Dramelio.Controls.gLabel()
        Me.lblClientName = New Dramelio.Controls.gLabel()
        Me.lblMainEmployee = New Dramelio.Controls.gLabel()
        Me.cntGuestNumber = New Dramelio.Controls.Counter()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.35983!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.64017!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblTableName, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblGuestCount, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblClientName, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMainEmployee, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 28.17073!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 32.19512!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 39.63415!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(317, 66)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'lblTableName
        '
        Me.lblTableName.BackColor = System.Drawing.Color.LightSlateGray
        Me.lblTableName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTableName.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}
        Me.lblTableName.Parameters.Colors.BorderColor = System.Drawing.Color.LightSlateGray
        Me.lblTableName.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}
        Me.lblTableName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTableName.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.lblTableName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTableName.ForeColor = System.Drawing.Color.White
        Me.lblTableName.Location = New System.Drawing.Point(239, 18)
        Me.lblTableName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTableName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblTableName.Name = "lblTableName"
        Me.lblTableName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblTableName.Size = New System.Drawing.Size(78, 21)
        Me.lblTableName.TabIndex = 18
        Me.lblTableName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo
        '
        Me.lblInfo.BackColor = System.Drawing.Color.Gainsboro
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray, System.Drawing.Color.Gainsboro, System.Drawing.Color.SlateGray}
        Me.lblInfo.Parameters.Colors.BorderColor = System.Drawing.Color.LightSlateGray
        Me.lblInfo.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.SlateGray, System.Drawing.Color.Gainsboro, System.Drawing.Color.SlateGray}
        Me.lblInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblInfo.ForeColor = System.Drawing.Color.SlateGray
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.lblInfo.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.SetRowSpan(Me.lblInfo, 3)
        Me.lblInfo.Size = New System.Drawing.Size(63, 66)
        Me.lblInfo.TabIndex = 16
        Me.lblInfo.Text = "Info."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblGuestCount
        '
        Me.lblGuestCount.BackColor = System.Drawing.Color.SlateGray
        Me.lblGuestCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblGuestCount.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}
        Me.lblGuestCount.Parameters.Colors.BorderColor = System.Drawing.Color.LightSlateGray
        Me.lblGuestCount.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}
        Me.lblGuestCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblGuestCount.ForeColor = System.Drawing.Color.White
        Me.lblGuestCount.Location = New System.Drawing.Point(63, 18)
        Me.lblGuestCount.Margin = New System.Windows.Forms.Padding(0)
        Me.lblGuestCount.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblGuestCount.Name = "lblGuestCount"
        Me.lblGuestCount.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblGuestCount.Size = New System.Drawing.Size(176, 21)
        Me.lblGuestCount.TabIndex = 17
        Me.lblGuestCount.Text = "POS"
        Me.lblGuestCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblClientName
        '
        Me.lblClientName.BackColor = System.Drawing.Color.LightSlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblClientName, 2)
        Me.lblClientName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblClientName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblClientName.ForeColor = System.Drawing.Color.White
        Me.lblClientName.Location = New System.Drawing.Point(63, 39)
        Me.lblClientName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblClientName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblClientName.Size = New System.Drawing.Size(254, 27)
        Me.lblClientName.TabIndex = 15
        Me.lblClientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMainEmployee
        '
        Me.lblMainEmployee.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblMainEmployee, 2)
        Me.lblMainEmployee.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMainEmployee.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}
        Me.lblMainEmployee.Parameters.Colors.BorderColor = System.Drawing.Color.LightSlateGray
        Me.lblMainEmployee.Parameters.MouseDownColors.BackColors = New System.Drawing.Color() {System.Drawing.Color.LightSlateGray, System.Drawing.Color.SlateGray}
        Me.lblMainEmployee.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMainEmployee.ForeColor = System.Drawing.Color.White
        Me.lblMainEmployee.Location = New System.Drawing.Point(63, 0)
        Me.lblMainEmployee.Margin = New System.Windows.Forms.Padding(0)
        Me.lblMainEmployee.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblMainEmployee.Name = "lblMainEmployee"
        Me.lblMainEmployee.Padding = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.lblMainEmployee.Size = New System.Drawing.Size(254, 18)
        Me.lblMainEmployee.TabIndex = 14
        Me.lblMainEmployee.Text = "POS"
        Me.lblMainEmployee.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'cntGuestNumber
        '
        Me.cntGuestNumber.BackColor = System.Drawing.Color.White
        Me.cntGuestNumber.ButtonsBackground = System.Drawing.Color.Transparent
        Me.cntGuestNumber.ButtonsFlatApperance = Nothing
        Me.cntGuestNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cntGuestNumber.FlipImageAndArrow = True
        Me.cntGuestNumber.Image = CType(resources.GetObject("cntGuestNumber.Image"), System.Drawing.Image)
        Me.cntGuestNumber.ImageDown = Nothing
        Me.cntGuestNumber.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.cntGuestNumber.ImageUp = Nothing
        Me.cntGuestNumber.ImageWidth = 60
        Me.cntGuestNumber.Increameant = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cntGuestNumber.Location = New System.Drawing.Point(0, 0)
        Me.cntGuestNumber.Margin = New System.Windows.Forms.Padding(1)
        Me.cntGuestNumber.Max = 200
        Me.cntGuestNumber.Min = 1
        Me.cntGuestNumber.Name = "cntGuestNumber"
        Me.cntGuestNumber.ShowImage = True
        Me.cntGuestNumber.Size = New System.Drawing.Size(317, 66)
        Me.cntGuestNumber.TabIndex = 1
        Me.cntGuestNumber.Type = Dramelio.Controls.Counter.CounterType.Type1
        Me.cntGuestNumber.Value = "1"
        Me.cntGuestNumber.ValueFont = New System.Drawing.Font("Microsoft Sans Serif", 33.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cntGuestNumber.Visible = False
        '
        'JHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.cntGuestNumber)
        Me.Name = "JHeader"
        Me.Size = New System.Drawing.Size(317, 66)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblInfo As Dramelio.Controls.gButton
    Friend WithEvents lblGuestCount As Dramelio.Controls.gLabel
    Friend WithEvents lblTableName As Dramelio.Controls.gLabel
    Friend WithEvents lblClientName As Dramelio.Controls.gLabel
    Friend WithEvents lblMainEmployee As Dramelio.Controls.gLabel
    Friend WithEvents cntGuestNumber As Dramelio.Controls.Counter

End Class
