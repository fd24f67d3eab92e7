<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemPriceEditBlock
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
        Me.CrItemBS = New System.Windows.Forms.BindingSource(Me.components)
        Me.tblPriceBLock = New System.Windows.Forms.TableLayoutPanel
        Me.NumericTextBoxWeltevel1 = New Dramelio.POS.Controls.LabelTextBox
        Me.txtBaseUnitCost = New Dramelio.POS.Controls.LabelTextBox
        Me.txtBasePrice = New Dramelio.POS.Controls.LabelTextBox
        Me.Label1 = New Dramelio.Controls.gLabel
        CType(Me.CrItemBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblPriceBLock.SuspendLayout()
        Me.SuspendLayout()
        '
        'CrItemBS
        '
        Me.CrItemBS.DataSource = GetType(Dramelio.Catalog.LineItem)
        '
        'tblPriceBLock
        '
        Me.tblPriceBLock.ColumnCount = 1
        Me.tblPriceBLock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblPriceBLock.Controls.Add(Me.NumericTextBoxWeltevel1, 0, 0)
        Me.tblPriceBLock.Controls.Add(Me.txtBaseUnitCost, 0, 1)
        Me.tblPriceBLock.Controls.Add(Me.txtBasePrice, 0, 2)
        Me.tblPriceBLock.Controls.Add(Me.Label1, 0, 3)
        Me.tblPriceBLock.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblPriceBLock.Location = New System.Drawing.Point(0, 0)
        Me.tblPriceBLock.Name = "tblPriceBLock"
        Me.tblPriceBLock.RowCount = 5
        Me.tblPriceBLock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblPriceBLock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblPriceBLock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tblPriceBLock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblPriceBLock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblPriceBLock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblPriceBLock.Size = New System.Drawing.Size(381, 365)
        Me.tblPriceBLock.TabIndex = 51
        '
        'NumericTextBoxWeltevel1
        '
        Me.NumericTextBoxWeltevel1.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "ReorderQTY", True))
        Me.NumericTextBoxWeltevel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumericTextBoxWeltevel1.KeyBoardButtonWidth = 40
        Me.NumericTextBoxWeltevel1.Location = New System.Drawing.Point(1, 1)
        Me.NumericTextBoxWeltevel1.Margin = New System.Windows.Forms.Padding(1)
        Me.NumericTextBoxWeltevel1.MaxLength = 10
        Me.NumericTextBoxWeltevel1.Name = "NumericTextBoxWeltevel1"
        Me.NumericTextBoxWeltevel1.Numeric = True
        Me.NumericTextBoxWeltevel1.OpenKeybaordOnFocus = True
        Me.NumericTextBoxWeltevel1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.NumericTextBoxWeltevel1.Size = New System.Drawing.Size(379, 23)
        Me.NumericTextBoxWeltevel1.TabIndex = 39
        Me.NumericTextBoxWeltevel1.Text = "0"
        Me.NumericTextBoxWeltevel1.Title = "Reorder:"
        Me.NumericTextBoxWeltevel1.UseFocusColors = True
        Me.NumericTextBoxWeltevel1.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtBaseUnitCost
        '
        Me.txtBaseUnitCost.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "UnitCost", True))
        Me.txtBaseUnitCost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBaseUnitCost.KeyBoardButtonWidth = 40
        Me.txtBaseUnitCost.Location = New System.Drawing.Point(1, 26)
        Me.txtBaseUnitCost.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBaseUnitCost.MaxLength = 10
        Me.txtBaseUnitCost.Name = "txtBaseUnitCost"
        Me.txtBaseUnitCost.Numeric = True
        Me.txtBaseUnitCost.OpenKeybaordOnFocus = True
        Me.txtBaseUnitCost.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtBaseUnitCost.Size = New System.Drawing.Size(379, 23)
        Me.txtBaseUnitCost.TabIndex = 5
        Me.txtBaseUnitCost.Text = "0"
        Me.txtBaseUnitCost.Title = "Unit Price:"
        Me.txtBaseUnitCost.UseFocusColors = True
        Me.txtBaseUnitCost.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'txtBasePrice
        '
        Me.txtBasePrice.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CrItemBS, "BasePrice", True))
        Me.txtBasePrice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtBasePrice.KeyBoardButtonWidth = 40
        Me.txtBasePrice.Location = New System.Drawing.Point(1, 51)
        Me.txtBasePrice.Margin = New System.Windows.Forms.Padding(1)
        Me.txtBasePrice.MaxLength = 10
        Me.txtBasePrice.Name = "txtBasePrice"
        Me.txtBasePrice.Numeric = True
        Me.txtBasePrice.OpenKeybaordOnFocus = True
        Me.txtBasePrice.PasswordChar = Global.Microsoft.VisualBasic.ChrW(0)
        Me.txtBasePrice.Size = New System.Drawing.Size(379, 23)
        Me.txtBasePrice.TabIndex = 4
        Me.txtBasePrice.Text = "4"
        Me.txtBasePrice.Title = "Base Price:"
        Me.txtBasePrice.UseFocusColors = True
        Me.txtBasePrice.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(0, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))}
        Me.Label1.Parameters.Colors.BorderColor = System.Drawing.Color.Gray
        Me.Label1.Parameters.Colors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Parameters.ColorStyle = Dramelio.Controls.FadedColorStyle.ThemeColors
        Me.Label1.Parameters.FocusColors.BackColors = Nothing
        Me.Label1.Parameters.MouseDownColors.BackColors = Nothing
        Me.Label1.Parameters.MouseHoverColors.BackColors = Nothing
        Me.Label1.Parameters.MouseHoverColors.BorderColor = System.Drawing.Color.White
        Me.Label1.Parameters.UseCompatibletextRendering = True
        Me.Label1.RenderType = Dramelio.Controls.ButtonRenderType.TextOnly
        Me.Label1.Size = New System.Drawing.Size(381, 20)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "Price Lists"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label1.WaterMarkText = Nothing
        '
        'ItemPriceEditBlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tblPriceBLock)
        Me.Name = "ItemPriceEditBlock"
        Me.Size = New System.Drawing.Size(381, 365)
        CType(Me.CrItemBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblPriceBLock.ResumeLayout(False)
        Me.tblPriceBLock.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CrItemBS As System.Windows.Forms.BindingSource
    Friend WithEvents tblPriceBLock As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NumericTextBoxWeltevel1 As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtBaseUnitCost As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents txtBasePrice As Dramelio.POS.Controls.LabelTextBox
    Friend WithEvents Label1 As Dramelio.Controls.gLabel

End Class
