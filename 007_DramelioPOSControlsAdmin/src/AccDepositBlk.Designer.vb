<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccDepositBlk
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccDepositBlk))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.kpValue = New Dramelio.Controls.gKeyPad()
        Me.btnDone = New Dramelio.POS.UI.POSAdminButton()
        Me.selTo = New Dramelio.POS.Controls.SelectorBLK()
        Me.selFrom = New Dramelio.POS.Controls.SelectorBLK()
        Me.PosLabel1 = New Dramelio.POS.UI.POSLabel()
        Me.PosLabel2 = New Dramelio.POS.UI.POSLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.16201!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 273.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.83799!))
        Me.TableLayoutPanel1.Controls.Add(Me.kpValue, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnDone, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.selTo, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.selFrom, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PosLabel2, 2, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(630, 362)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'kpValue
        '
        Me.kpValue.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.kpValue.CancelColorStyle = Dramelio.Controls.FadedColorStyle.Red
        Me.kpValue.CancelImage = CType(resources.GetObject("kpValue.CancelImage"), System.Drawing.Image)
        Me.kpValue.CancelTitle = "Cancel  "
        Me.kpValue.ColorStyle = Dramelio.Controls.FadedColorStyle.DarkSlateGrey
        Me.kpValue.CustomFormat = Nothing
        Me.kpValue.EnterColorStyle = Dramelio.Controls.FadedColorStyle.Red
        Me.kpValue.EnterImage = CType(resources.GetObject("kpValue.EnterImage"), System.Drawing.Image)
        Me.kpValue.EnterTitle = "   Enter"
        Me.kpValue.FirstTitle = ""
        Me.kpValue.FocussedColor = System.Drawing.Color.DarkGreen
        Me.kpValue.FocussedForeColor = System.Drawing.Color.White
        Me.kpValue.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kpValue.Format = Dramelio.Controls.StringFormatType.Text
        Me.kpValue.Format2 = Dramelio.Controls.StringFormatType.Text
        Me.kpValue.FunctionsColorStyle = Dramelio.Controls.FadedColorStyle.DarkRedarkRed
        Me.kpValue.IsNumuric = False
        Me.kpValue.KeysForeColor = System.Drawing.Color.Black
        Me.kpValue.Location = New System.Drawing.Point(179, 29)
        Me.kpValue.Margin = New System.Windows.Forms.Padding(4)
        Me.kpValue.MinimumSize = New System.Drawing.Size(265, 245)
        Me.kpValue.Name = "kpValue"
        Me.kpValue.SecondTitle = ""
        Me.kpValue.ShowDot = True
        Me.kpValue.ShowFirstTitles = False
        Me.kpValue.ShowHeader = True
        Me.kpValue.Size = New System.Drawing.Size(265, 245)
        Me.kpValue.Style = Dramelio.Controls.gKeyPad.ControlAttachType.MobileKeyboard
        Me.kpValue.TabIndex = 16
        Me.kpValue.Text2 = "0"
        Me.kpValue.UseLabels = True
        Me.kpValue.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.kpValue.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'btnDone
        '
        Me.btnDone.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnDone.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnDone.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnDone.FadeApperance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnDone.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnDone.FadeApperance.IsFaded = True
        Me.btnDone.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btnDone.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(72, Byte), Integer), CType(CType(138, Byte), Integer))
        Me.btnDone.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(41, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(109, Byte), Integer))
        Me.btnDone.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDone.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnDone.FadeApperance.MouseHoverColors.BackColor = System.Drawing.Color.Honeydew
        Me.btnDone.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDone.FadeApperance.TextStyle.AutoShadowColor = True
        Me.btnDone.FadeApperance.TextStyle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnDone.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnDone.FadeApperance.TextStyle.ShadowForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnDone.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDone.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btnDone.ForeColor = System.Drawing.Color.White
        Me.btnDone.Image = CType(resources.GetObject("btnDone.Image"), System.Drawing.Image)
        Me.btnDone.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDone.Location = New System.Drawing.Point(527, 324)
        Me.btnDone.Margin = New System.Windows.Forms.Padding(3)
        Me.btnDone.MinimumSize = New System.Drawing.Size(22, 28)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Padding = New System.Windows.Forms.Padding(0)
        Me.btnDone.Size = New System.Drawing.Size(100, 35)
        Me.btnDone.TabIndex = 12
        Me.btnDone.Text = "Done "
        '
        'selTo
        '
        Me.selTo.AdminMode = False
        Me.selTo.AutoScroll = True
        Me.selTo.ButtonHeight = 40
        Me.selTo.Caption = Nothing
        Me.selTo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selTo.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.selTo.ItemID = -1
        Me.selTo.Location = New System.Drawing.Point(450, 28)
        Me.selTo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.selTo.Name = "selTo"
        Me.selTo.SelType = Dramelio.POS.UI.SelectionType.ID
        Me.selTo.ShowAllButton = False
        Me.selTo.Size = New System.Drawing.Size(178, 290)
        Me.selTo.TabIndex = 11
        Me.selTo.Type = Dramelio.POS.UI.SelectionListType.Account_Income
        '
        'selFrom
        '
        Me.selFrom.AdminMode = False
        Me.selFrom.AutoScroll = True
        Me.selFrom.ButtonHeight = 40
        Me.selFrom.Caption = Nothing
        Me.selFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.selFrom.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.selFrom.ItemID = -1
        Me.selFrom.Location = New System.Drawing.Point(2, 28)
        Me.selFrom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.selFrom.Name = "selFrom"
        Me.selFrom.SelType = Dramelio.POS.UI.SelectionType.ID
        Me.selFrom.ShowAllButton = False
        Me.selFrom.Size = New System.Drawing.Size(171, 290)
        Me.selFrom.TabIndex = 10
        Me.selFrom.Type = Dramelio.POS.UI.SelectionListType.Account_Income
        '
        'PosLabel1
        '
        Me.PosLabel1.BackColor = System.Drawing.Color.Transparent
        Me.PosLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel1.ForeColor = System.Drawing.Color.White
        Me.PosLabel1.IsMarked = False
        Me.PosLabel1.KeyboardFormTitle = Nothing
        Me.PosLabel1.Location = New System.Drawing.Point(3, 0)
        Me.PosLabel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel1.Name = "PosLabel1"
        Me.PosLabel1.OpenKeybaordOnFocus = False
        Me.PosLabel1.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel1.SelectionStart = 4
        Me.PosLabel1.Size = New System.Drawing.Size(169, 25)
        Me.PosLabel1.TabIndex = 17
        Me.PosLabel1.Text = "From Account"
        Me.PosLabel1.UseCompatibleTextRendering = True
        Me.PosLabel1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'PosLabel2
        '
        Me.PosLabel2.BackColor = System.Drawing.Color.Transparent
        Me.PosLabel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PosLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PosLabel2.ForeColor = System.Drawing.Color.White
        Me.PosLabel2.IsMarked = False
        Me.PosLabel2.KeyboardFormTitle = Nothing
        Me.PosLabel2.Location = New System.Drawing.Point(451, 0)
        Me.PosLabel2.MinimumSize = New System.Drawing.Size(0, 0)
        Me.PosLabel2.Name = "PosLabel2"
        Me.PosLabel2.OpenKeybaordOnFocus = False
        Me.PosLabel2.Padding = New System.Windows.Forms.Padding(0)
        Me.PosLabel2.SelectionStart = 4
        Me.PosLabel2.Size = New System.Drawing.Size(176, 25)
        Me.PosLabel2.TabIndex = 18
        Me.PosLabel2.Text = "To Account"
        Me.PosLabel2.UseCompatibleTextRendering = True
        Me.PosLabel2.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'AccDepositBlk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "AccDepositBlk"
        Me.Size = New System.Drawing.Size(630, 362)
        Me.TitleText = "Desposit/Transfer Funds"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents selTo As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents selFrom As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents btnDone As Dramelio.POS.UI.POSAdminButton
    Public WithEvents kpValue As Dramelio.Controls.gKeyPad
    Friend WithEvents PosLabel1 As Dramelio.POS.UI.POSLabel
    Friend WithEvents PosLabel2 As Dramelio.POS.UI.POSLabel

End Class
