<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ObjectScdBlock
    Inherits Dramelio.POS.Controls.BaseAdminControl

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
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New Dramelio.POS.UI.POSButton
        Me.btnSaveClose = New Dramelio.POS.UI.POSButton
        Me.DateScroller1 = New Dramelio.POS.UI.DateScroller
        Me.objBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtExpDate = New Dramelio.POS.UI.DateScroller
        Me.txtStartTime = New Dramelio.POS.UI.DateScroller
        Me.txtEndTime = New Dramelio.POS.UI.DateScroller
        Me.chkNoExpDate = New System.Windows.Forms.CheckBox
        Me.chkNoTimeLimit = New System.Windows.Forms.CheckBox
        Me.daysList = New Dramelio.POS.Controls.SelectorBLK
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.objBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 37)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Avaliable Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 35)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Expired Date:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(3, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(190, 35)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Start Time:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(190, 35)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "End Time:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 196.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 7)
        Me.TableLayoutPanel2.Controls.Add(Me.DateScroller1, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.txtExpDate, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.txtStartTime, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.txtEndTime, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.chkNoExpDate, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.chkNoTimeLimit, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.daysList, 0, 6)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 40)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 10
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 99.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 33.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 8.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(576, 419)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'Panel1
        '
        Me.TableLayoutPanel2.SetColumnSpan(Me.Panel1, 2)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSaveClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 281)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(576, 33)
        Me.Panel1.TabIndex = 11
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnCancel.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnCancel.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnCancel.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Opaque_Sharp
        Me.btnCancel.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FadeApperance.IsFaded = True
        Me.btnCancel.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnCancel.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnCancel.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnCancel.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.Location = New System.Drawing.Point(332, 0)
        Me.btnCancel.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(0)
        Me.btnCancel.Size = New System.Drawing.Size(122, 33)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        '
        'btnSaveClose
        '
        Me.btnSaveClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnSaveClose.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnSaveClose.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnSaveClose.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Semitransparent
        Me.btnSaveClose.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnSaveClose.FadeApperance.IsFaded = True
        Me.btnSaveClose.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnSaveClose.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnSaveClose.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSaveClose.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnSaveClose.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnSaveClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveClose.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.btnSaveClose.ForeColor = System.Drawing.Color.White
        Me.btnSaveClose.Location = New System.Drawing.Point(454, 0)
        Me.btnSaveClose.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnSaveClose.Name = "btnSaveClose"
        Me.btnSaveClose.Padding = New System.Windows.Forms.Padding(0)
        Me.btnSaveClose.Size = New System.Drawing.Size(122, 33)
        Me.btnSaveClose.TabIndex = 6
        Me.btnSaveClose.Text = "Save"
        '
        'DateScroller1
        '
        Me.DateScroller1.CustomFormat = "ddd dd MMM yyyy"
        Me.DateScroller1.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.objBS, "AvaDate", True))
        Me.DateScroller1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DateScroller1.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        Me.DateScroller1.Location = New System.Drawing.Point(199, 3)
        Me.DateScroller1.Name = "DateScroller1"
        Me.DateScroller1.Size = New System.Drawing.Size(374, 31)
        Me.DateScroller1.TabIndex = 6
        Me.DateScroller1.Value = New Date(2009, 6, 3, 20, 1, 9, 642)
        '
        'objBS
        '
        Me.objBS.DataSource = GetType(Dramelio.Common.Scheduler.ObjectScedule)
        '
        'txtExpDate
        '
        Me.txtExpDate.CustomFormat = "ddd dd MMM yyyy"
        Me.txtExpDate.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.objBS, "ExpDate", True))
        Me.txtExpDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Long]
        Me.txtExpDate.Location = New System.Drawing.Point(199, 60)
        Me.txtExpDate.Name = "txtExpDate"
        Me.txtExpDate.Size = New System.Drawing.Size(374, 29)
        Me.txtExpDate.TabIndex = 6
        Me.txtExpDate.Value = New Date(2009, 6, 3, 20, 1, 9, 642)
        '
        'txtStartTime
        '
        Me.txtStartTime.CustomFormat = "ddd dd MMM yyyy"
        Me.txtStartTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.objBS, "StartTime", True))
        Me.txtStartTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.txtStartTime.Location = New System.Drawing.Point(199, 115)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.Size = New System.Drawing.Size(374, 29)
        Me.txtStartTime.TabIndex = 6
        Me.txtStartTime.Value = New Date(2009, 6, 3, 20, 1, 9, 642)
        '
        'txtEndTime
        '
        Me.txtEndTime.CustomFormat = "ddd dd MMM yyyy"
        Me.txtEndTime.DataBindings.Add(New System.Windows.Forms.Binding("Value", Me.objBS, "EndTime", True))
        Me.txtEndTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEndTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.txtEndTime.Location = New System.Drawing.Point(199, 150)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.Size = New System.Drawing.Size(374, 29)
        Me.txtEndTime.TabIndex = 6
        Me.txtEndTime.Value = New Date(2009, 6, 3, 20, 1, 9, 642)
        '
        'chkNoExpDate
        '
        Me.chkNoExpDate.AutoSize = True
        Me.chkNoExpDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkNoExpDate.ForeColor = System.Drawing.Color.White
        Me.chkNoExpDate.Location = New System.Drawing.Point(197, 38)
        Me.chkNoExpDate.Margin = New System.Windows.Forms.Padding(1)
        Me.chkNoExpDate.Name = "chkNoExpDate"
        Me.chkNoExpDate.Size = New System.Drawing.Size(378, 18)
        Me.chkNoExpDate.TabIndex = 10
        Me.chkNoExpDate.Text = "No Expiration Date"
        Me.chkNoExpDate.UseVisualStyleBackColor = True
        '
        'chkNoTimeLimit
        '
        Me.chkNoTimeLimit.AutoSize = True
        Me.chkNoTimeLimit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkNoTimeLimit.ForeColor = System.Drawing.Color.White
        Me.chkNoTimeLimit.Location = New System.Drawing.Point(197, 93)
        Me.chkNoTimeLimit.Margin = New System.Windows.Forms.Padding(1)
        Me.chkNoTimeLimit.Name = "chkNoTimeLimit"
        Me.chkNoTimeLimit.Size = New System.Drawing.Size(378, 18)
        Me.chkNoTimeLimit.TabIndex = 10
        Me.chkNoTimeLimit.Text = "No Time Limitation"
        Me.chkNoTimeLimit.UseVisualStyleBackColor = True
        '
        'daysList
        '
        Me.daysList.AdminMode = False
        Me.daysList.ButtonHeight = 40
        Me.daysList.Caption = Nothing
        Me.TableLayoutPanel2.SetColumnSpan(Me.daysList, 2)
        Me.daysList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.daysList.ItemID = -1
        Me.daysList.Location = New System.Drawing.Point(1, 183)
        Me.daysList.Margin = New System.Windows.Forms.Padding(1)
        Me.daysList.Name = "daysList"
        Me.daysList.SelType = Dramelio.POS.UI.SelectionType.MultiSelection
        Me.daysList.ShowAllButton = False
        Me.daysList.Size = New System.Drawing.Size(574, 97)
        Me.daysList.TabIndex = 12
        Me.daysList.Type = Dramelio.POS.UI.SelectionListType.WeekDaysList
        '
        'ObjectScdBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Name = "ObjectScdBlock"
        Me.ShowMenu = False
        Me.ShowSaveNew = False
        Me.Size = New System.Drawing.Size(576, 459)
        Me.TitleText = "Scheduler"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel2, 0)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.objBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DateScroller1 As Dramelio.POS.UI.DateScroller
    Friend WithEvents txtExpDate As Dramelio.POS.UI.DateScroller
    Friend WithEvents txtStartTime As Dramelio.POS.UI.DateScroller
    Friend WithEvents txtEndTime As Dramelio.POS.UI.DateScroller
    Friend WithEvents objBS As System.Windows.Forms.BindingSource
    Friend WithEvents chkNoExpDate As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoTimeLimit As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As Dramelio.POS.UI.POSButton
    Friend WithEvents btnSaveClose As Dramelio.POS.UI.POSButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents daysList As Dramelio.POS.Controls.SelectorBLK
End Class
