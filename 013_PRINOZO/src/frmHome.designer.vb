<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
    Inherits Dramelio.POS.UI.Forms.frmMasterChild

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
        Me.components = New System.ComponentModel.Container
        Me.lyt = New Dramelio.POS.Controls.TableLayout
        Me.lblName = New System.Windows.Forms.Label
        Me.tblContainer = New System.Windows.Forms.TableLayoutPanel
        Me.SuspendLayout()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tblContainer.SuspendLayout()
        Me.AutoCloseControl = New LogOffProgressBar()
        Me.RightNavigator1 = New RightNavigator
        '
        'lyt
        '
        Me.lyt.BackColor = System.Drawing.Color.Transparent
        Me.lyt.Color1 = System.Drawing.Color.MidnightBlue
        Me.lyt.Color2 = Dramelio.POS.UI.basePOSPreferences.DefaultBackColor
        Me.tblContainer.SetColumnSpan(Me.lyt, 2)
        Me.lyt.dirty = False
        Me.lyt.DisposeForm = False
        Me.lyt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lyt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lyt.Gradiant = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.lyt.IgnoreBackGround = True
        Me.lyt.InProgress = False
        Me.lyt.Location = New System.Drawing.Point(1, 1)
        Me.lyt.Margin = New System.Windows.Forms.Padding(1)
        Me.lyt.Mode = 0
        Me.lyt.Name = "lyt"
        Me.tblContainer.SetRowSpan(Me.lyt, 2)
        Me.lyt.SelectedTableID = -1
        Me.lyt.ShowDelete = False
        Me.lyt.ShowSaveClose = True
        Me.lyt.ShowSaveNew = True
        Me.lyt.ShowStylesButtons = True
        Me.lyt.ShowStylesSelector = True
        Me.lyt.Size = New System.Drawing.Size(942, 528)
        Me.lyt.SuspendBKProcess = False
        Me.lyt.TabIndex = 0
        Me.lyt.ThemeObjectKey = Nothing
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.BackColor = System.Drawing.Color.Maroon
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.tblContainer.SetColumnSpan(Me.lblName, 2)
        Me.lblName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblName.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(0, 530)
        Me.lblName.Margin = New System.Windows.Forms.Padding(0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(944, 20)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Label1"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tblContainer
        '
        Me.tblContainer.BackColor = System.Drawing.Color.Transparent
        Me.tblContainer.ColumnCount = 2
        Me.tblContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblContainer.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.tblContainer.Controls.Add(Me.lyt, 0, 0)
        Me.tblContainer.Controls.Add(Me.lblName, 0, 2)
        Me.tblContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblContainer.Location = New System.Drawing.Point(0, 0)
        Me.tblContainer.Margin = New System.Windows.Forms.Padding(0)
        Me.tblContainer.Name = "tblContainer"
        Me.tblContainer.RowCount = 3
        Me.tblContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.tblContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblContainer.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblContainer.Size = New System.Drawing.Size(944, 550)
        Me.tblContainer.TabIndex = 11
        '
        'AutoCloseControl
        '
        Me.AutoCloseControl.Location = New System.Drawing.Point(0, 0)
        Me.AutoCloseControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.AutoCloseControl.Name = "AutoCloseControl"
        Me.AutoCloseControl.Size = New System.Drawing.Size(372, 20)
        Me.AutoCloseControl.TabIndex = 12
        Me.AutoCloseControl.TimerEnabled = False
        Me.AutoCloseControl.Visible = False
        '
        'RightNavigator1
        '
        Me.RightNavigator1.BackColor = System.Drawing.Color.Black
        Me.RightNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RightNavigator1.ForeColor = System.Drawing.Color.Khaki
        Me.RightNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.RightNavigator1.Margin = New System.Windows.Forms.Padding(0)
        Me.RightNavigator1.Name = "RightNavigator1"
        Me.RightNavigator1.Size = New System.Drawing.Size(51, 440)
        Me.RightNavigator1.TabIndex = 13
        '
        'frmHome
        '
        Me.BackColor = System.Drawing.Color.Maroon
        Call POSInit()
        Me.Controls.Add(Me.AutoCloseControl)
        Me.Controls.Add(Me.tblContainer)
        Me.ForeColor = System.Drawing.Color.White
        Me.Name = "frmHome"
        Me.Text = "POS Pick The Name"
        Me.tblContainer.ResumeLayout(False)
        Me.tblContainer.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lyt As Dramelio.POS.Controls.TableLayout
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Public WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents tblContainer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents AutoCloseControl As LogOffProgressBar
    Friend WithEvents RightNavigator1 As RightNavigator
End Class
