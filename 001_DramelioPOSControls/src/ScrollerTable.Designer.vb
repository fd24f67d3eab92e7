<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ScrollerTable
    Inherits Dramelio.Controls.GAUserControl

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
        Me.components = New System.ComponentModel.Container()
        Me.tbAll = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tblCats = New System.Windows.Forms.TableLayoutPanel()
        Me.tblButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.tblEverything = New System.Windows.Forms.TableLayoutPanel()
        Me.tblAlph = New System.Windows.Forms.TableLayoutPanel()
        Me.tnr = New System.Windows.Forms.Timer(Me.components)
        Me.btnMins = New Dramelio.POS.UI.POSButton()
        Me.btnAdd = New Dramelio.POS.UI.POSButton()
        Me.btnMoveRight = New Dramelio.POS.UI.POSButton()
        Me.tbAll.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tblButtons.SuspendLayout()
        Me.tblEverything.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbAll
        '
        Me.tbAll.BackColor = System.Drawing.Color.Transparent
        Me.tbAll.ColumnCount = 2
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAll.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tbAll.Controls.Add(Me.Panel1, 0, 0)
        Me.tbAll.Controls.Add(Me.tblButtons, 1, 0)
        Me.tbAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbAll.Location = New System.Drawing.Point(1, 28)
        Me.tbAll.Margin = New System.Windows.Forms.Padding(1)
        Me.tbAll.Name = "tbAll"
        Me.tbAll.RowCount = 1
        Me.tbAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbAll.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 91.0!))
        Me.tbAll.Size = New System.Drawing.Size(498, 84)
        Me.tbAll.TabIndex = 4
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tblCats)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(471, 84)
        Me.Panel1.TabIndex = 4
        '
        'tblCats
        '
        Me.tblCats.BackColor = System.Drawing.Color.Transparent
        Me.tblCats.ColumnCount = 5
        Me.tblCats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblCats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblCats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblCats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblCats.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.tblCats.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblCats.Location = New System.Drawing.Point(0, 0)
        Me.tblCats.Margin = New System.Windows.Forms.Padding(1)
        Me.tblCats.Name = "tblCats"
        Me.tblCats.RowCount = 2
        Me.tblCats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.31579!))
        Me.tblCats.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.68421!))
        Me.tblCats.Size = New System.Drawing.Size(471, 84)
        Me.tblCats.TabIndex = 2
        '
        'tblButtons
        '
        Me.tblButtons.ColumnCount = 1
        Me.tblButtons.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblButtons.Controls.Add(Me.btnMins, 0, 2)
        Me.tblButtons.Controls.Add(Me.btnAdd, 0, 1)
        Me.tblButtons.Controls.Add(Me.btnMoveRight, 0, 0)
        Me.tblButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblButtons.Location = New System.Drawing.Point(472, 1)
        Me.tblButtons.Margin = New System.Windows.Forms.Padding(1)
        Me.tblButtons.Name = "tblButtons"
        Me.tblButtons.RowCount = 3
        Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblButtons.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tblButtons.Size = New System.Drawing.Size(25, 82)
        Me.tblButtons.TabIndex = 5
        '
        'tblEverything
        '
        Me.tblEverything.ColumnCount = 1
        Me.tblEverything.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblEverything.Controls.Add(Me.tbAll, 0, 1)
        Me.tblEverything.Controls.Add(Me.tblAlph, 0, 0)
        Me.tblEverything.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblEverything.Location = New System.Drawing.Point(0, 0)
        Me.tblEverything.Name = "tblEverything"
        Me.tblEverything.RowCount = 2
        Me.tblEverything.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tblEverything.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tblEverything.Size = New System.Drawing.Size(500, 113)
        Me.tblEverything.TabIndex = 5
        '
        'tblAlph
        '
        Me.tblAlph.BackColor = System.Drawing.Color.Maroon
        Me.tblAlph.ColumnCount = 2
        Me.tblAlph.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tblAlph.Location = New System.Drawing.Point(0, 0)
        Me.tblAlph.Margin = New System.Windows.Forms.Padding(0)
        Me.tblAlph.MinimumSize = New System.Drawing.Size(0, 30)
        Me.tblAlph.Name = "tblAlph"
        Me.tblAlph.RowCount = 1
        Me.tblAlph.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tblAlph.Size = New System.Drawing.Size(500, 30)
        Me.tblAlph.TabIndex = 5
        Me.tblAlph.Visible = False
        '
        'tnr
        '
        Me.tnr.Interval = 1000
        '
        'btnMins
        '
        Me.btnMins.BackColor = System.Drawing.Color.SlateGray
        Me.btnMins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMins.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnMins.FadeApperance.BorderWidth = 0
        Me.btnMins.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMins.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMins.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMins.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMins.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMins.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMins.Image = My.Resources.Mins_24
        Me.btnMins.Location = New System.Drawing.Point(1, 63)
        Me.btnMins.Margin = New System.Windows.Forms.Padding(1)
        Me.btnMins.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnMins.Name = "btnMins"
        Me.btnMins.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMins.Size = New System.Drawing.Size(23, 18)
        Me.btnMins.TabIndex = 5
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.SlateGray
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnAdd.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnAdd.FadeApperance.BorderWidth = 0
        Me.btnAdd.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAdd.Image = My.Resources.Add
        Me.btnAdd.Location = New System.Drawing.Point(1, 43)
        Me.btnAdd.Margin = New System.Windows.Forms.Padding(1)
        Me.btnAdd.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Padding = New System.Windows.Forms.Padding(0)
        Me.btnAdd.Size = New System.Drawing.Size(23, 18)
        Me.btnAdd.TabIndex = 4
        '
        'btnMoveRight
        '
        Me.btnMoveRight.BackColor = System.Drawing.Color.SlateGray
        Me.btnMoveRight.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnMoveRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnMoveRight.FadeApperance.BackColor = System.Drawing.Color.SlateGray
        Me.btnMoveRight.FadeApperance.BorderWidth = 0
        Me.btnMoveRight.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnMoveRight.FadeApperance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveRight.FadeApperance.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btnMoveRight.FadeApperance.WaterMarkFontStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveRight.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMoveRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMoveRight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveRight.Image = My.Resources.ScrolloerArrow
        Me.btnMoveRight.Location = New System.Drawing.Point(0, 0)
        Me.btnMoveRight.Margin = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.btnMoveRight.MinimumSize = New System.Drawing.Size(0, 0)
        Me.btnMoveRight.Name = "btnMoveRight"
        Me.btnMoveRight.Padding = New System.Windows.Forms.Padding(0)
        Me.btnMoveRight.Size = New System.Drawing.Size(25, 41)
        Me.btnMoveRight.TabIndex = 3
        '
        'ScrollerTable
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.tblEverything)
        Me.Name = "ScrollerTable"
        Me.Size = New System.Drawing.Size(500, 113)
        Me.tbAll.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.tblButtons.ResumeLayout(False)
        Me.tblEverything.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tbAll As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMoveRight As Dramelio.POS.UI.POSButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tblCats As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnMins As Dramelio.POS.UI.POSButton
    Friend WithEvents btnAdd As Dramelio.POS.UI.POSButton
    Friend WithEvents tblEverything As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tblAlph As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tnr As System.Windows.Forms.Timer


End Class
