<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TableLayoutManager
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TableLayoutManager))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayout1 = New Dramelio.POS.Controls.TableLayout()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Counter1 = New Dramelio.Controls.Counter()
        Me.btnMaxChange = New Dramelio.POS.UI.POSButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 177.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 112.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayout1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Counter1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btnMaxChange, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 89.22018!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.77982!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(518, 436)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayout1
        '
        Me.TableLayout1.BackColor = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TableLayout1.BorderColor = System.Drawing.Color.White
        Me.TableLayout1.BorderWidth = 4
        Me.TableLayout1.Color1 = System.Drawing.Color.FromArgb(CType(CType(89, Byte), Integer), CType(CType(105, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.TableLayout1.Color2 = System.Drawing.Color.SteelBlue
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayout1, 3)
        Me.TableLayout1.DialogResult = System.Windows.Forms.DialogResult.None
        Me.TableLayout1.dirty = False
        Me.TableLayout1.DisposeForm = True
        Me.TableLayout1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayout1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayout1.Gradiant = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.TableLayout1.IgnoreBackGround = False
        Me.TableLayout1.IsMarked = False
        Me.TableLayout1.Location = New System.Drawing.Point(4, 3)
        Me.TableLayout1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TableLayout1.Mode = Dramelio.POS.Controls.LayoutMode.Transaction
        Me.TableLayout1.Name = "TableLayout1"
        Me.TableLayout1.SelectedTableID = -1
        Me.TableLayout1.ShowDelete = False
        Me.TableLayout1.ShowSaveClose = True
        Me.TableLayout1.ShowSaveNew = True
        Me.TableLayout1.ShowStylesButtons = False
        Me.TableLayout1.ShowStylesSelector = False
        Me.TableLayout1.Size = New System.Drawing.Size(510, 383)
        Me.TableLayout1.SuspendBKProcess = False
        Me.TableLayout1.TabIndex = 0
        Me.TableLayout1.ThemeObjectKey = Nothing
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 389)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(171, 47)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = " Max. Tables Count:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Counter1
        '
        Me.Counter1.ButtonsBackground = System.Drawing.Color.Transparent
        Me.Counter1.ButtonsFlatApperance = Nothing
        Me.Counter1.FlipImageAndArrow = False
        Me.Counter1.Image = Nothing
        Me.Counter1.ImageDown = CType(resources.GetObject("Counter1.ImageDown"), System.Drawing.Image)
        Me.Counter1.ImageSizeMode = System.Windows.Forms.PictureBoxSizeMode.Normal
        Me.Counter1.ImageUp = CType(resources.GetObject("Counter1.ImageUp"), System.Drawing.Image)
        Me.Counter1.ImageWidth = 48
        Me.Counter1.Increameant = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Counter1.Location = New System.Drawing.Point(180, 392)
        Me.Counter1.Max = 400
        Me.Counter1.Min = 10
        Me.Counter1.Name = "Counter1"
        Me.Counter1.ShowImage = False
        Me.Counter1.Size = New System.Drawing.Size(223, 41)
        Me.Counter1.TabIndex = 2
        Me.Counter1.Type = Dramelio.Controls.Counter.CounterType.Arrows
        Me.Counter1.ValueFont = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'btnMaxChange
        '
        Me.btnMaxChange.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnMaxChange.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMaxChange.FadeApperance.BackColor = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnMaxChange.FadeApperance.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMaxChange.FadeApperance.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMaxChange.FadeApperance.BorderColor = System.Drawing.Color.WhiteSmoke
        Me.btnMaxChange.FadeApperance.BorderMouseOverColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnMaxChange.FadeApperance.ColorStyle = Dramelio.Controls.FadedColorStyle.Metro
        Me.btnMaxChange.FadeApperance.ForeColor = System.Drawing.Color.White
        Me.btnMaxChange.FadeApperance.IsFaded = True
        Me.btnMaxChange.FadeApperance.MouseDownColors.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMaxChange.FadeApperance.MouseDownColors.BackColorDark = System.Drawing.Color.FromArgb(CType(CType(14, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.btnMaxChange.FadeApperance.MouseDownColors.BackColorMedium = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btnMaxChange.FadeApperance.MouseDownColors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnMaxChange.FadeApperance.MouseDownColors.GradientCenterAlignment = System.Drawing.ContentAlignment.TopLeft
        Me.btnMaxChange.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMaxChange.FadeApperance.TextStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMaxChange.FadeApperance.TextStyle.ForeColor = System.Drawing.Color.White
        Me.btnMaxChange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMaxChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMaxChange.ForeColor = System.Drawing.Color.White
        Me.btnMaxChange.Location = New System.Drawing.Point(409, 389)
        Me.btnMaxChange.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnMaxChange.Name = "btnMaxChange"
        Me.btnMaxChange.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMaxChange.Size = New System.Drawing.Size(106, 47)
        Me.btnMaxChange.TabIndex = 3
        Me.btnMaxChange.Text = "Change Tables Display Title"
        '
        'TableLayoutManager
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SlateGray
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "TableLayoutManager"
        Me.Size = New System.Drawing.Size(518, 436)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayout1 As Dramelio.POS.Controls.TableLayout
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Counter1 As Dramelio.Controls.Counter
    Friend WithEvents btnMaxChange As Dramelio.POS.UI.POSButton

End Class
