<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BillItemOptions
    Inherits Dramelio.POS.UI.Forms.POSBaseControl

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BillItemOptions))
        Me.MeasersFLow = New Dramelio.POS.Controls.SelectorBLK()
        Me.KPQty = New Dramelio.Controls.gKeyPad()
        Me.lblItemName = New Dramelio.Controls.gLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemBalanceLabel1 = New Dramelio.POS.Controls.Admin.ItemBalanceLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MeasersFLow
        '
        Me.MeasersFLow.AdminMode = False
        Me.MeasersFLow.ButtonHeight = 40
        Me.MeasersFLow.Caption = Nothing
        Me.TableLayoutPanel1.SetColumnSpan(Me.MeasersFLow, 3)
        Me.MeasersFLow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MeasersFLow.ItemID = -1
        Me.MeasersFLow.Location = New System.Drawing.Point(3, 51)
        Me.MeasersFLow.Name = "MeasersFLow"
        Me.MeasersFLow.SelType = Dramelio.POS.UI.SelectionType.t_CheckBox
        Me.MeasersFLow.ShowAllButton = False
        Me.MeasersFLow.Size = New System.Drawing.Size(916, 133)
        Me.MeasersFLow.TabIndex = 2
        Me.MeasersFLow.Type = Dramelio.POS.UI.SelectionListType.rt_UnitMeasures
        '
        'KPQty
        '
        Me.KPQty.BackColor = System.Drawing.Color.Transparent
        Me.KPQty.CancelImage = CType(resources.GetObject("KPQty.CancelImage"), System.Drawing.Image)
        Me.KPQty.ColorStyle = Dramelio.Controls.FadedColorStyle.s_Gray
        Me.KPQty.CustomFormat = Nothing
        Me.KPQty.EnterImage = CType(resources.GetObject("KPQty.EnterImage"), System.Drawing.Image)
        Me.KPQty.FirstTitle = "Quantity"
        Me.KPQty.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KPQty.ForeColor = System.Drawing.Color.White
        Me.KPQty.Format = Dramelio.Controls.StringFormatType.fd_Integer
        Me.KPQty.Format2 = Dramelio.Controls.StringFormatType.fd_Currency
        Me.KPQty.IsNumuric = False
        Me.KPQty.Location = New System.Drawing.Point(304, 191)
        Me.KPQty.Margin = New System.Windows.Forms.Padding(4)
        Me.KPQty.Name = "KPQty"
        Me.KPQty.SecondTitle = "Unit Price"
        Me.KPQty.Show2TextBoxes = True
        Me.KPQty.ShowCancel = True
        Me.KPQty.ShowDot = True
        Me.KPQty.ShowEnter = True
        Me.KPQty.ShowFirstTitles = True
        Me.KPQty.ShowFooter = True
        Me.KPQty.ShowHeader = True
        Me.KPQty.ShowSecondTitles = True
        Me.KPQty.Size = New System.Drawing.Size(313, 342)
        Me.KPQty.Style = Dramelio.Controls.gKeyPad.ControlAttachType.default_
        Me.KPQty.TabIndex = 1
        Me.KPQty.Text2 = "0.00"
        Me.KPQty.UseLabels = True
        Me.KPQty.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KPQty.Value2 = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'lblItemName
        '
        Me.lblItemName.BackColor = System.Drawing.Color.SlateGray
        Me.TableLayoutPanel1.SetColumnSpan(Me.lblItemName, 3)
        Me.lblItemName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblItemName.Font = New System.Drawing.Font("Verdana", 15.0!, System.Drawing.FontStyle.Bold)
        Me.lblItemName.ForeColor = System.Drawing.Color.White
        Me.lblItemName.Location = New System.Drawing.Point(3, 0)
        Me.lblItemName.MinimumSize = New System.Drawing.Size(0, 0)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Padding = New System.Windows.Forms.Padding(0)
        Me.lblItemName.Size = New System.Drawing.Size(916, 48)
        Me.lblItemName.TabIndex = 0
        Me.lblItemName.Text = "Item"
        Me.lblItemName.Value = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 322.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblItemName, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.KPQty, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.MeasersFLow, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ItemBalanceLabel1, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 8.938547!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.88454!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 65.07902!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(922, 597)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'ItemBalanceLabel1
        '
        Me.ItemBalanceLabel1.BackColor = System.Drawing.Color.SlateGray
        Me.ItemBalanceLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ItemBalanceLabel1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemBalanceLabel1.ForeColor = System.Drawing.Color.White
        Me.ItemBalanceLabel1.IsMarked = False
        Me.ItemBalanceLabel1.ItemID = 0
        Me.ItemBalanceLabel1.Location = New System.Drawing.Point(303, 537)
        Me.ItemBalanceLabel1.MinimumSize = New System.Drawing.Size(0, 0)
        Me.ItemBalanceLabel1.Name = "ItemBalanceLabel1"
        Me.ItemBalanceLabel1.Padding = New System.Windows.Forms.Padding(0)
        Me.ItemBalanceLabel1.Size = New System.Drawing.Size(316, 60)
        Me.ItemBalanceLabel1.TabIndex = 25
        Me.ItemBalanceLabel1.UseCompatibleTextRendering = True
        '
        'BillItemOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Name = "BillItemOptions"
        Me.Size = New System.Drawing.Size(922, 597)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MeasersFLow As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblItemName As Dramelio.Controls.gLabel
    Friend WithEvents KPQty As Dramelio.Controls.gKeyPad
    Friend WithEvents ItemBalanceLabel1 As Dramelio.POS.Controls.Admin.ItemBalanceLabel
End Class
