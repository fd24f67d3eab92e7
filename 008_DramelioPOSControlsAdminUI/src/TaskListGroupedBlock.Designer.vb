<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TaskListGroupedBlock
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
        Dim SectionFactory2 As New BinaryComponents.SuperList.Sections.SectionFactory
        Me.ListControl1 = New BinaryComponents.SuperList.ListControl
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.rdAll = New Dramelio.Controls.GARadioButton
        Me.rdCompleted = New Dramelio.Controls.GARadioButton
        Me.rdIncomplete = New Dramelio.Controls.GARadioButton
        Me.rdInProgreess = New Dramelio.Controls.GARadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListControl1
        '
        Me.ListControl1.AllowDrop = True
        Me.ListControl1.AllowRowDragDrop = False
        Me.ListControl1.AllowSorting = True
        Me.ListControl1.AlternatingRowColor = System.Drawing.Color.Empty
        Me.ListControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListControl1.FocusedItem = Nothing
        Me.ListControl1.GroupSectionFont = Nothing
        Me.ListControl1.GroupSectionForeColor = System.Drawing.SystemColors.WindowText
        Me.ListControl1.GroupSectionTextPlural = "Items"
        Me.ListControl1.GroupSectionTextSingular = "Item"
        Me.ListControl1.GroupSectionVerticalAlignment = BinaryComponents.WinFormsUtility.Drawing.GdiPlusEx.VAlignment.Top
        Me.ListControl1.IndentColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ListControl1.Location = New System.Drawing.Point(3, 33)
        Me.ListControl1.MultiSelect = True
        Me.ListControl1.Name = "ListControl1"
        Me.ListControl1.SectionFactory = SectionFactory2
        Me.ListControl1.SeparatorColor = System.Drawing.Color.FromArgb(CType(CType(123, Byte), Integer), CType(CType(164, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ListControl1.ShowCustomizeSection = False
        Me.ListControl1.ShowHeaderSection = True
        Me.ListControl1.Size = New System.Drawing.Size(608, 257)
        Me.ListControl1.TabIndex = 3
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ListControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(614, 293)
        Me.TableLayoutPanel1.TabIndex = 4
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.rdAll)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdIncomplete)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdInProgreess)
        Me.FlowLayoutPanel1.Controls.Add(Me.rdCompleted)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(614, 30)
        Me.FlowLayoutPanel1.TabIndex = 4
        '
        'rdAll
        '
        Me.rdAll.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdAll.Checked = True
        Me.rdAll.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdAll.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdAll.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdAll.FadeApperance.BaseControl = Me.rdAll
        Me.rdAll.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.rdAll.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.rdAll.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdAll.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.rdAll.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdAll.FadeApperance.IsFaded = True
        Me.rdAll.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdAll.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdAll.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdAll.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdAll.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdAll.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdAll.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdAll.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdAll.FadeApperance.TextStyle.FontOpacity = 255
        Me.rdAll.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.rdAll.FadeApperance.TextStyle.IsShadow = False
        Me.rdAll.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.rdAll.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.rdAll.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdAll.ForeColor = System.Drawing.Color.Black
        Me.rdAll.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdAll.Location = New System.Drawing.Point(3, 3)
        Me.rdAll.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdAll.Name = "rdAll"
        Me.rdAll.Padding = New System.Windows.Forms.Padding(0)
        Me.rdAll.Size = New System.Drawing.Size(70, 24)
        Me.rdAll.TabIndex = 5
        Me.rdAll.Text = "  All"
        Me.rdAll.TransparentPercentage = 50
        Me.rdAll.UseVisualStyleBackColor = False
        '
        'rdCompleted
        '
        Me.rdCompleted.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdCompleted.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdCompleted.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdCompleted.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdCompleted.FadeApperance.BaseControl = Me.rdCompleted
        Me.rdCompleted.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.rdCompleted.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.rdCompleted.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdCompleted.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.rdCompleted.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdCompleted.FadeApperance.IsFaded = True
        Me.rdCompleted.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdCompleted.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdCompleted.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdCompleted.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdCompleted.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdCompleted.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdCompleted.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdCompleted.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdCompleted.FadeApperance.TextStyle.FontOpacity = 255
        Me.rdCompleted.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.rdCompleted.FadeApperance.TextStyle.IsShadow = False
        Me.rdCompleted.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.rdCompleted.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.rdCompleted.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdCompleted.ForeColor = System.Drawing.Color.Black
        Me.rdCompleted.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdCompleted.Location = New System.Drawing.Point(313, 3)
        Me.rdCompleted.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdCompleted.Name = "rdCompleted"
        Me.rdCompleted.Padding = New System.Windows.Forms.Padding(0)
        Me.rdCompleted.Size = New System.Drawing.Size(106, 24)
        Me.rdCompleted.TabIndex = 5
        Me.rdCompleted.Text = " Completed"
        Me.rdCompleted.TransparentPercentage = 50
        Me.rdCompleted.UseVisualStyleBackColor = False
        '
        'rdIncomplete
        '
        Me.rdIncomplete.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdIncomplete.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdIncomplete.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdIncomplete.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdIncomplete.FadeApperance.BaseControl = Me.rdIncomplete
        Me.rdIncomplete.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.rdIncomplete.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.rdIncomplete.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdIncomplete.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.rdIncomplete.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdIncomplete.FadeApperance.IsFaded = True
        Me.rdIncomplete.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdIncomplete.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdIncomplete.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdIncomplete.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdIncomplete.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdIncomplete.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdIncomplete.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdIncomplete.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdIncomplete.FadeApperance.TextStyle.FontOpacity = 255
        Me.rdIncomplete.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.rdIncomplete.FadeApperance.TextStyle.IsShadow = False
        Me.rdIncomplete.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.rdIncomplete.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.rdIncomplete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdIncomplete.ForeColor = System.Drawing.Color.Black
        Me.rdIncomplete.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdIncomplete.Location = New System.Drawing.Point(79, 3)
        Me.rdIncomplete.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdIncomplete.Name = "rdIncomplete"
        Me.rdIncomplete.Padding = New System.Windows.Forms.Padding(0)
        Me.rdIncomplete.Size = New System.Drawing.Size(116, 24)
        Me.rdIncomplete.TabIndex = 5
        Me.rdIncomplete.Text = " Incomplete"
        Me.rdIncomplete.TransparentPercentage = 50
        Me.rdIncomplete.UseVisualStyleBackColor = False
        '
        'rdInProgreess
        '
        Me.rdInProgreess.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdInProgreess.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdInProgreess.FadeApperance.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdInProgreess.FadeApperance.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdInProgreess.FadeApperance.BaseControl = Me.rdInProgreess
        Me.rdInProgreess.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.rdInProgreess.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.rdInProgreess.FadeApperance.CheckedColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdInProgreess.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.rdInProgreess.FadeApperance.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdInProgreess.FadeApperance.IsFaded = True
        Me.rdInProgreess.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.WhiteSmoke
        Me.rdInProgreess.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.WhiteSmoke
        Me.rdInProgreess.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.LightGray
        Me.rdInProgreess.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.rdInProgreess.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.rdInProgreess.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.rdInProgreess.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rdInProgreess.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdInProgreess.FadeApperance.TextStyle.FontOpacity = 255
        Me.rdInProgreess.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.Black
        Me.rdInProgreess.FadeApperance.TextStyle.IsShadow = False
        Me.rdInProgreess.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.rdInProgreess.FadeApperance.TextStyle.ShadowOpacity = 200
        Me.rdInProgreess.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdInProgreess.ForeColor = System.Drawing.Color.Black
        Me.rdInProgreess.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rdInProgreess.Location = New System.Drawing.Point(201, 3)
        Me.rdInProgreess.MinimumSize = New System.Drawing.Size(0, 0)
        Me.rdInProgreess.Name = "rdInProgreess"
        Me.rdInProgreess.Padding = New System.Windows.Forms.Padding(0)
        Me.rdInProgreess.Size = New System.Drawing.Size(106, 24)
        Me.rdInProgreess.TabIndex = 5
        Me.rdInProgreess.Text = " InProgress"
        Me.rdInProgreess.TransparentPercentage = 50
        Me.rdInProgreess.UseVisualStyleBackColor = False
        '
        'TaskListGroupedBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TaskListGroupedBlock"
        Me.Size = New System.Drawing.Size(614, 293)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListControl1 As BinaryComponents.SuperList.ListControl
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents rdAll As Dramelio.Controls.GARadioButton
    Friend WithEvents rdIncomplete As Dramelio.Controls.GARadioButton
    Friend WithEvents rdInProgreess As Dramelio.Controls.GARadioButton
    Friend WithEvents rdCompleted As Dramelio.Controls.GARadioButton

End Class
