<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StationsListEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StationsListEditor))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.SelectorBLK1 = New Dramelio.POS.Controls.SelectorBLK
        Me.StationEditBlock1 = New Dramelio.POS.Controls.StationEditBlock
        Me.btnOk = New Dramelio.POS.UI.POSButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnOk, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SelectorBLK1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.StationEditBlock1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 260.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(650, 458)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SelectorBLK1
        '
        Me.SelectorBLK1.AdminMode = True
        Me.SelectorBLK1.ButtonHeight = 40
        Me.SelectorBLK1.Caption = Nothing
        Me.SelectorBLK1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SelectorBLK1.ItemID = -1
        Me.SelectorBLK1.Location = New System.Drawing.Point(0, 0)
        Me.SelectorBLK1.Margin = New System.Windows.Forms.Padding(0)
        Me.SelectorBLK1.Name = "SelectorBLK1"
        Me.SelectorBLK1.SelType = Dramelio.POS.UI.SelectionType.SingleSelect
        Me.SelectorBLK1.ShowAllButton = False
        Me.SelectorBLK1.Size = New System.Drawing.Size(650, 163)
        Me.SelectorBLK1.TabIndex = 0
        Me.SelectorBLK1.Type = Dramelio.POS.UI.SelectionListType.Stations
        '
        'StationEditBlock1
        '
        Me.StationEditBlock1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.StationEditBlock1.CurrentStation = Nothing
        Me.StationEditBlock1.dirty = False
        Me.StationEditBlock1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StationEditBlock1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StationEditBlock1.ForeColor = System.Drawing.Color.White
        Me.StationEditBlock1.IgnoreBackGround = False
        Me.StationEditBlock1.IsModal = True
        Me.StationEditBlock1.Location = New System.Drawing.Point(3, 166)
        Me.StationEditBlock1.Name = "StationEditBlock1"
        Me.StationEditBlock1.ShowCalc = False
        Me.StationEditBlock1.ShowCloseButton = False
        Me.StationEditBlock1.ShowDelete = False
        Me.StationEditBlock1.ShowMenu = False
        Me.StationEditBlock1.ShowSaveClose = True
        Me.StationEditBlock1.ShowSaveNew = True
        Me.StationEditBlock1.Size = New System.Drawing.Size(644, 254)
        Me.StationEditBlock1.TabIndex = 1
        Me.StationEditBlock1.ThemeObjectKey = Nothing
        Me.StationEditBlock1.TitleText = "Station"
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnOk.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnOk.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnOk.FadeApperance.FillColor = System.Drawing.Color.SlateGray
        Me.btnOk.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.IsFaded = True
        Me.btnOk.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(95, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOk.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnOk.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOk.FadeApperance.TextStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnOk.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Focusable = True
        Me.btnOk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.ForeColor = System.Drawing.Color.White
        Me.btnOk.Image = CType(resources.GetObject("btnOk.Image"), System.Drawing.Image)
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(521, 424)
        Me.btnOk.Margin = New System.Windows.Forms.Padding(1)
        Me.btnOk.MinimumSize = New System.Drawing.Size(30, 30)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Padding = New System.Windows.Forms.Padding(0)
        Me.btnOk.Size = New System.Drawing.Size(128, 33)
        Me.btnOk.TabIndex = 17
        Me.btnOk.Text = "Save"
        '
        'StationsListEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "StationsListEditor"
        Me.Size = New System.Drawing.Size(650, 458)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SelectorBLK1 As Dramelio.POS.Controls.SelectorBLK
    Friend WithEvents StationEditBlock1 As Dramelio.POS.Controls.StationEditBlock
    Friend WithEvents btnOk As Dramelio.POS.UI.POSButton
End Class
