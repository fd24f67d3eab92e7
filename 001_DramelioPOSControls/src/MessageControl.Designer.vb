<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageControl
    Inherits Dramelio.POS.UI.Forms.BaseControl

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
        Me.tblAll = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtSubject = New Dramelio.POS.UI.POSTextBox()
        Me.tblFunctions = New System.Windows.Forms.TableLayoutPanel()
        Me.btnDelete = New Dramelio.POS.UI.POSButton()
        Me.btnClose = New Dramelio.POS.UI.POSButton()
        Me.btnReply = New Dramelio.POS.UI.POSButton()
        Me.btnForword = New Dramelio.POS.UI.POSButton()
        Me.btnNewMessage = New Dramelio.POS.UI.POSButton()
        Me.txtBCC = New Dramelio.POS.UI.POSTextBox()
        Me.txtCC = New Dramelio.POS.UI.POSTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.RecieptSelector = New Dramelio.POS.Controls.SelectorBLK()
        Me.txtTo = New Dramelio.POS.UI.POSTextBox()
        Me.tblAll.SuspendLayout()
        Me.tblFunctions.SuspendLayout()
        Me.SuspendLayout()
        '
        'tblAll
        '
        Me.tblAll.ColumnCount = 3
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 95.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 183.0!))
        Me.tblAll.Controls.Add(Me.Label5, 0, 0)
        Me.tblAll.Controls.Add(Me.txtSubject, 1, 0)
        Me.tblAll.Controls.Add(Me.tblFunctions, 0, 6)
        Me.tblAll.Controls.Add(Me.txtBCC, 1, 3)
        Me.tblAll.Controls.Add(Me.txtCC, 1, 2)
        Me.tblAll.Controls.Add(Me.Label4, 0, 1)
        Me.tblAll.Controls.Add(Me.Label3, 0, 3)
        Me.tblAll.Controls.Add(Me.Label2, 0, 2)
        Me.tblAll.Controls.Add(Me.Label1, 0, 4)
        Me.tblAll.Controls.Add(Me.txtMessage, 1, 4)
        Me.tblAll.Controls.Add(Me.RecieptSelector, 2, 0)
        Me.tblAll.Controls.Add(Me.txtTo, 1, 1)
        Me.tblAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAll.Location = New System.Drawing.Point(0, 0)
        Me.tblAll.Name = "tblAll"
        Me.tblAll.RowCount = 7
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.tblAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblAll.Size = New System.Drawing.Size(790, 305)
        Me.tblAll.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 28)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Subject:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubject
        '
        Me.txtSubject.CustomFormat = Nothing
        Me.txtSubject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSubject.FocussedColor = System.Drawing.Color.Transparent
        Me.txtSubject.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtSubject.Location = New System.Drawing.Point(98, 3)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtSubject.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtSubject.Size = New System.Drawing.Size(506, 22)
        Me.txtSubject.TabIndex = 12
        Me.txtSubject.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtSubject.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSubject.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'tblFunctions
        '
        Me.tblFunctions.ColumnCount = 5
        Me.tblAll.SetColumnSpan(Me.tblFunctions, 2)
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblFunctions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblFunctions.Controls.Add(Me.btnDelete, 3, 0)
        Me.tblFunctions.Controls.Add(Me.btnClose, 4, 0)
        Me.tblFunctions.Controls.Add(Me.btnReply, 0, 0)
        Me.tblFunctions.Controls.Add(Me.btnForword, 1, 0)
        Me.tblFunctions.Controls.Add(Me.btnNewMessage, 2, 0)
        Me.tblFunctions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblFunctions.Location = New System.Drawing.Point(1, 262)
        Me.tblFunctions.Margin = New System.Windows.Forms.Padding(1)
        Me.tblFunctions.Name = "tblFunctions"
        Me.tblFunctions.RowCount = 1
        Me.tblFunctions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblFunctions.Size = New System.Drawing.Size(605, 42)
        Me.tblFunctions.TabIndex = 11
        '
        'btnDelete
        '
        Me.btnDelete.AutoSize = True
        Me.btnDelete.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDelete.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnDelete.FadeApperance.BackColorDark = System.Drawing.Color.Silver
        Me.btnDelete.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnDelete.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnDelete.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.btnDelete.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gray
        Me.btnDelete.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnDelete.FadeApperance.IsFaded = True
        Me.btnDelete.FadeApperance.IsImageShadow = True
        Me.btnDelete.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.Black
        Me.btnDelete.Image = My.Resources.Resources.Delete_32
        Me.btnDelete.Location = New System.Drawing.Point(366, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(115, 36)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnClose
        '
        Me.btnClose.AutoSize = True
        Me.btnClose.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnClose.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnClose.FadeApperance.BackColorDark = System.Drawing.Color.Silver
        Me.btnClose.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnClose.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnClose.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.btnClose.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gray
        Me.btnClose.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnClose.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnClose.FadeApperance.IsFaded = True
        Me.btnClose.FadeApperance.IsImageShadow = True
        Me.btnClose.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClose.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Image = My.Resources.Resources.Close_32
        Me.btnClose.Location = New System.Drawing.Point(487, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(115, 36)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "Close"
        Me.btnClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnReply
        '
        Me.btnReply.AutoSize = True
        Me.btnReply.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnReply.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnReply.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnReply.FadeApperance.BackColorDark = System.Drawing.Color.Silver
        Me.btnReply.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnReply.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnReply.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.btnReply.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gray
        Me.btnReply.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnReply.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnReply.FadeApperance.IsFaded = True
        Me.btnReply.FadeApperance.IsImageShadow = True
        Me.btnReply.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnReply.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnReply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnReply.ForeColor = System.Drawing.Color.Black
        Me.btnReply.Image = My.Resources.Resources.Portfolio_24
        Me.btnReply.Location = New System.Drawing.Point(3, 3)
        Me.btnReply.Name = "btnReply"
        Me.btnReply.Size = New System.Drawing.Size(115, 36)
        Me.btnReply.TabIndex = 10
        Me.btnReply.Text = "Reply"
        Me.btnReply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnForword
        '
        Me.btnForword.AutoSize = True
        Me.btnForword.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnForword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnForword.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnForword.FadeApperance.BackColorDark = System.Drawing.Color.Silver
        Me.btnForword.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnForword.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnForword.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.btnForword.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gray
        Me.btnForword.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnForword.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnForword.FadeApperance.IsFaded = True
        Me.btnForword.FadeApperance.IsImageShadow = True
        Me.btnForword.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnForword.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnForword.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnForword.ForeColor = System.Drawing.Color.Black
        Me.btnForword.Image = My.Resources.Resources.Transfer_Out
        Me.btnForword.Location = New System.Drawing.Point(124, 3)
        Me.btnForword.Name = "btnForword"
        Me.btnForword.Size = New System.Drawing.Size(115, 36)
        Me.btnForword.TabIndex = 1
        Me.btnForword.Text = "Forword"
        Me.btnForword.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'btnNewMessage
        '
        Me.btnNewMessage.AutoSize = True
        Me.btnNewMessage.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNewMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnNewMessage.FadeApperance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btnNewMessage.FadeApperance.BackColorDark = System.Drawing.Color.Silver
        Me.btnNewMessage.FadeApperance.BackColorMedium = System.Drawing.Color.LightBlue
        Me.btnNewMessage.FadeApperance.BorderColor = System.Drawing.Color.White
        Me.btnNewMessage.FadeApperance.BorderMouseOverColor = System.Drawing.Color.YellowGreen
        Me.btnNewMessage.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Gray
        Me.btnNewMessage.FadeApperance.ForeColor = System.Drawing.Color.Black
        Me.btnNewMessage.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnNewMessage.FadeApperance.IsFaded = True
        Me.btnNewMessage.FadeApperance.IsImageShadow = True
        Me.btnNewMessage.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnNewMessage.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNewMessage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewMessage.ForeColor = System.Drawing.Color.Black
        Me.btnNewMessage.Image = My.Resources.Resources.Refresh_32
        Me.btnNewMessage.Location = New System.Drawing.Point(245, 3)
        Me.btnNewMessage.Name = "btnNewMessage"
        Me.btnNewMessage.Size = New System.Drawing.Size(115, 36)
        Me.btnNewMessage.TabIndex = 2
        Me.btnNewMessage.Text = "New Message"
        Me.btnNewMessage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'txtBCC
        '
        Me.txtBCC.CustomFormat = Nothing
        Me.txtBCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBCC.FocussedColor = System.Drawing.Color.Transparent
        Me.txtBCC.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtBCC.Location = New System.Drawing.Point(98, 87)
        Me.txtBCC.Name = "txtBCC"
        Me.txtBCC.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtBCC.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtBCC.Size = New System.Drawing.Size(506, 22)
        Me.txtBCC.TabIndex = 10
        Me.txtBCC.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtBCC.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtBCC.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtCC
        '
        Me.txtCC.CustomFormat = Nothing
        Me.txtCC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtCC.FocussedColor = System.Drawing.Color.Transparent
        Me.txtCC.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCC.Location = New System.Drawing.Point(98, 59)
        Me.txtCC.Name = "txtCC"
        Me.txtCC.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtCC.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtCC.Size = New System.Drawing.Size(506, 22)
        Me.txtCC.TabIndex = 9
        Me.txtCC.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtCC.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCC.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(3, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 28)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "To:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(3, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 28)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Bcc:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(3, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 28)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "CC:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(3, 112)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 28)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Message:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMessage
        '
        Me.txtMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMessage.Location = New System.Drawing.Point(98, 115)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.tblAll.SetRowSpan(Me.txtMessage, 2)
        Me.txtMessage.Size = New System.Drawing.Size(506, 143)
        Me.txtMessage.TabIndex = 3
        '
        'RecieptSelector
        '
        Me.RecieptSelector.AdminMode = False
        Me.RecieptSelector.ButtonHeight = 40
        Me.RecieptSelector.Caption = Nothing
        Me.RecieptSelector.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RecieptSelector.ForeColor = System.Drawing.Color.Black
        Me.RecieptSelector.ItemID = -1
        Me.RecieptSelector.Location = New System.Drawing.Point(607, 0)
        Me.RecieptSelector.Margin = New System.Windows.Forms.Padding(0)
        Me.RecieptSelector.Name = "RecieptSelector"
        Me.tblAll.SetRowSpan(Me.RecieptSelector, 7)
        Me.RecieptSelector.ShowAllButton = False
        Me.RecieptSelector.Size = New System.Drawing.Size(183, 305)
        Me.RecieptSelector.TabIndex = 4
        Me.RecieptSelector.Type = Dramelio.POS.UI.SelectionListType.Employees
        '
        'txtTo
        '
        Me.txtTo.CustomFormat = Nothing
        Me.txtTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtTo.FocussedColor = System.Drawing.Color.Transparent
        Me.txtTo.FocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTo.Location = New System.Drawing.Point(98, 31)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.NotFocussedColor = System.Drawing.Color.Transparent
        Me.txtTo.NotFocussedForeColor = System.Drawing.Color.Transparent
        Me.txtTo.Size = New System.Drawing.Size(506, 22)
        Me.txtTo.TabIndex = 8
        Me.txtTo.TitleFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtTo.TitleForeColor = System.Drawing.SystemColors.ControlText
        Me.txtTo.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'MessageControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblAll)
        Me.Name = "MessageControl"
        Me.ShowSaveNew = False
        Me.Size = New System.Drawing.Size(790, 305)
        Me.tblAll.ResumeLayout(False)
        Me.tblAll.PerformLayout()
        Me.tblFunctions.ResumeLayout(False)
        Me.tblFunctions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tblAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents RecieptSelector As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBCC As Dramelio.POS.UI.POSTextBox
    Friend WithEvents txtCC As Dramelio.POS.UI.POSTextBox
    Friend WithEvents txtTo As Dramelio.POS.UI.POSTextBox
    Friend WithEvents tblFunctions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnForword As Dramelio.POS.UI.POSButton
    Friend WithEvents btnNewMessage As Dramelio.POS.UI.POSButton
    Friend WithEvents btnReply As Dramelio.POS.UI.POSButton
    Friend WithEvents btnDelete As Dramelio.POS.UI.POSButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As Dramelio.POS.UI.POSTextBox
    Friend WithEvents btnClose As Dramelio.POS.UI.POSButton

End Class
