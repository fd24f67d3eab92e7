' A paged grid of item buttons is built from ItemsSource, and ItemClicked is raised with the
' item's ID when one is pressed; a vertical A to Z bar shades the buttons whose text starts with a
' chosen letter. BindData works out the last page index and binds page 0, and the arrow buttons
' step through pages with BindPage, which rebuilds the buttons in ctlPanel. On Load and on every
' resize, prefaredPageSize recomputes PageSize from the panel size but does not rebind, so
' BindData must be called again for a new PageSize to take effect. A letter click fills
' isSearching and SelectedIndexs, which Btn_Paint reads for each button, and the tnr timer clears
' that state after a few ticks.
#Region "Imports"

Imports Dramelio.Catalog
Imports Dramelio.Common
Imports System.Drawing
Imports Dramelio.UserDefinedFields
Imports Dramelio.Interfaces
Imports Dramelio.POS.UI
Imports Dramelio.Controls

Imports Dramelio.Common.Caching
#End Region

Public Class ItemsPages
    Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ctlPanel = pnl
        Me.BackColor = basePOSPreferences.DefaultBackColor
        btnMoveNext.Image = My.Resources.Arrow_Right
        btnMovePrevouis.Image = My.Resources.Arrow_Left
        ChangeToTablelayout()
    End Sub

#Region "Properties"
    ''' <summary>
    ''' The DefaultValue attribute only tells the designer which value need not be serialized; the
    ''' starting value of 70 comes from the initializer, and prefaredPageSize overwrites it.
    ''' </summary>
    <System.ComponentModel.DefaultValue(70)> _
    Property PageSize As Integer = 70
    Public Property ItemsSource() As ItemsCollection
    Public Property ItemSize As Size = New Size(100, 50)
#End Region


#Region "Fields"
    ''' <summary>
    ''' This is the zero-based page now shown. It changes only after a bind has finished building
    ''' its buttons, so a failed bind leaves the old index.
    ''' </summary>
    Private m_CurrentPageIndex As Integer

#End Region


#Region "Events"
    ''' <summary>
    ''' This relays each ItemButton's Item_Clicked event with the same sender and item ID.
    ''' </summary>
    Public Event ItemClicked(ByVal sender As Object, ByVal itemID As Integer)
#End Region


#Region "CallBacks"
    ''' <summary>
    '''  Returns Current Page number
    ''' </summary>
    ''' <remarks></remarks>
    Public ReadOnly Property CurrentPageIndex() As Integer
        Get
            Return m_CurrentPageIndex
        End Get
    End Property
#End Region


#Region "Methods"
    Public Sub BindData()
        Try
            ' Dividing the last item index by PageSize gives the index of the last page. For example, 150
            ' items with PageSize 70 give 149 \ 70 = 2, so MaxPage is 2 (pages 0, 1 and 2). Any exception,
            ' including a PageSize of zero or a missing ItemsSource, is swallowed and the panel is
            ' left as it was.
            MaxPage = (ItemsSource.Count - 1) \ PageSize
            ' Assigning Nothing to an Integer sets it to 0.
            m_CurrentPageIndex = Nothing
            BindPage(0)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A first choice of PageSize and ItemSize comes from an exact width: in non-normal mode, the
    ''' width of the outermost form found by climbing at most two ParentForm levels; in normal mode,
    ''' the primary screen's working area width, and only once. A width such as 900 matches no
    ''' branch and leaves both values unchanged. Since ctlPanel is set in the constructor, the block
    ''' at the end then overrides both choices from the panel's own size.
    ''' </summary>
    Private Sub prefaredPageSize()
        If Not basePOSPreferences.IsNormalMode Then
            Dim frm As Form = Me.FindForm
            Dim wdt As Integer

            If frm IsNot Nothing AndAlso frm.ParentForm IsNot Nothing Then frm = frm.ParentForm

            If frm IsNot Nothing AndAlso frm.ParentForm IsNot Nothing Then frm = frm.ParentForm

            If frm IsNot Nothing Then
                With frm
                    wdt = .Width
                    If wdt = 1024 Then
                        PageSize = 70
                        ItemSize = ResolutionList(1024)
                    ElseIf wdt = 800 Then
                        PageSize = 45
                        ItemSize = ResolutionList(800)
                    ElseIf wdt = 600 Then
                        PageSize = 30
                        ItemSize = ResolutionList(600)
                    ElseIf wdt > 1024 Then
                        PageSize = 80
                        ItemSize = ResolutionList(1024)
                    End If
                    preferedPerformed = True
                End With
            End If
        Else
            ' The normal-mode branch runs only once per instance; the non-normal branch also sets
            ' this flag but never checks it.
            If preferedPerformed = True Then Return

            Dim scWdt As Integer = Screen.PrimaryScreen.WorkingArea.Width

            If scWdt = 1024 Then
                PageSize = 70
                ItemSize = ResolutionList(1024)
            ElseIf scWdt = 800 Then
                PageSize = 50
                ItemSize = ResolutionList(800)
            ElseIf scWdt = 600 Then
                PageSize = 30
                ItemSize = ResolutionList(600)
            ElseIf scWdt > 1024 Then
                PageSize = 80
                ItemSize = ResolutionList(1024)
            End If
            preferedPerformed = True
        End If
        ' Worked example: a 400x300 panel gives 400 / 77 = 5.19, floored to 5 columns, and 300 /
        ' 52 = 5.77, floored to 5 rows, so PageSize becomes 25. A panel narrower than 77 pixels
        ' gives PageSize 0, and BindData's division then throws and is swallowed.
        If ctlPanel IsNot Nothing Then
            ItemSize = New Size(75, 50)
            Dim cutVal As Integer = 2
            Dim cntX, cntY, MysPgSize As Decimal
            ' The 2-pixel cutVal is spacing added to each cell. Flooring below counts only whole
            ' buttons, so a partly visible button never adds to the page.
            cntX = ctlPanel.Width / (ItemSize.Width + cutVal)
            cntY = ctlPanel.Height / (ItemSize.Height + cutVal)
            cntX = System.Math.Floor(cntX)
            cntY = System.Math.Floor(cntY)
            MysPgSize = cntX * cntY
            PageSize = Convert.ToInt32(MysPgSize)
        End If
    End Sub

    'As we cant assume that the users monitor resolution
    Private m_list As Dictionary(Of Integer, Size)
    ''' <summary>
    ''' This table is built on first use and keyed by width. Only the keys 1024, 800 and 600 exist,
    ''' which are the only keys prefaredPageSize asks for; 800 and 600 share one size.
    ''' </summary>
    Private ReadOnly Property ResolutionList() As Dictionary(Of Integer, Size)
        Get
            If m_list Is Nothing Then
                m_list = New Dictionary(Of Integer, Size)
                m_list.Add(1024, New Size(83, 40))
                m_list.Add(800, New Size(70, 45))
                m_list.Add(600, New Size(70, 45))
            End If
            Return m_list
        End Get
    End Property


    ''' <summary>
    ''' Both guards are needed. MaxPage is only refreshed by BindData, so after a resize changes
    ''' PageSize the size check stops an empty page. For example, with 150 items on page 2 and
    ''' PageSize 70, (2 + 1) * 70 = 210 &gt;= 150, so it returns.
    ''' </summary>
    Private Sub MoveNext()
        If CurrentPageIndex = MaxPage Then Return
        If (CurrentPageIndex + 1) * PageSize >= ItemsSource.Count Then Return
        BindPage(CurrentPageIndex + 1)
    End Sub



    Private preferedPerformed As Boolean
    ''' <summary>
    ''' MaxPage is the last valid zero-based page index, set only in BindData.
    ''' </summary>
    Private MaxPage As Integer

    Private Sub MovePervious()
        If CurrentPageIndex = 0 Then Return
        BindPage(CurrentPageIndex - 1)
    End Sub

    ''' <summary>
    ''' The range for the page is clamped to the last item. For example, page 2 with PageSize 70 and
    ''' 150 items gives start 140 and end 209, clamped to 149, so 10 buttons. An empty source gives
    ''' an end of -1, and the page then has no buttons.
    ''' </summary>
    Private Sub BindPage(ByVal PageIndex As Integer)
        Dim CurrentPageStartIndex As Integer
        Dim CurrentPageEndIndex As Integer
        Dim ctls() As Control
        Try
            CurrentPageStartIndex = PageIndex * PageSize
            CurrentPageEndIndex = (CurrentPageStartIndex + PageSize) - 1
            If CurrentPageEndIndex > ItemsSource.Count - 1 Then CurrentPageEndIndex = ItemsSource.Count - 1
            ctlPanel.SuspendLayout()
            ' The old controls are copied out before Clear because Clear only detaches them; each
            ' one and its button image are then disposed by hand.
            Dim oldCtls(ctlPanel.Controls.Count - 1) As Control
            ctlPanel.Controls.CopyTo(oldCtls, 0)
            ctlPanel.Controls.Clear()
            For Each oldCtl As Control In oldCtls
                If TypeOf oldCtl Is ItemButton AndAlso DirectCast(oldCtl, ItemButton).Image IsNot Nothing Then
                    DirectCast(oldCtl, ItemButton).Image.Dispose()
                End If
                oldCtl.Dispose()
            Next
            ' ReDim takes an upper bound, so this gives one slot per item, for example ReDim
            ' ctls(9) for 10 items.
            ReDim ctls(CurrentPageEndIndex - CurrentPageStartIndex)
            Dim cntr As Int32
            For i As Integer = CurrentPageStartIndex To CurrentPageEndIndex
                Dim itm As ILineItem = ItemsSource.Item(i)
                Dim btn As New ItemButton(itm.Name, itm.ID, Nothing, Nothing, itm.Status)
                AddHandler btn.Item_Clicked, AddressOf RaiseItemClick


                ' Every item must also implement IUDF, or the cast throws and the rethrow below
                ' passes the error up. Val reads the attribute's leading number as an ARGB
                ' integer, so text that is not numeric gives 0. Without a BackColor attribute the
                ' text defaults to white; a ForeColor attribute overrides either case.
                Dim udf As UDFItem = CType(itm, IUDF).Attributes("BackColor")
                If Not udf Is Nothing Then
                    Dim Color As Color = Color.FromArgb(Val(udf.Value))
                    btn.BackColor = Color
                Else
                    btn.ForeColor = Color.White
                End If

                udf = CType(itm, IUDF).Attributes("ForeColor")
                If Not udf Is Nothing Then
                    Dim ForeColor As Integer = Val(udf.Value)
                    btn.ForeColor = Color.FromArgb(ForeColor)
                End If

                ' Button images come from the shared image cache, keyed by the item's ID.
                Dim dmage As DBImage = DbImageCollection.GetCachedImage(btn.ItemID, DbImageType.SalesItem)
                If Not dmage Is Nothing Then
                    btn.Image = dmage.ToImage()
                End If

                btn.Size = ItemSize

                ' Btn_Paint draws the alphabet-search shading on top of each button.
                AddHandler btn.Paint, AddressOf Btn_Paint
                ctls.SetValue(btn, cntr)
                cntr += 1
            Next
            ' The buttons are added in one call and in item order, so a button's index in
            ' pnl.Controls is its position on the page, which SelectedIndexs depends on.
            ctlPanel.Controls.AddRange(ctls)
            m_CurrentPageIndex = PageIndex
            ' Next is hidden on the last page and Previous on page 0, so a single page shows
            ' neither.
            btnMoveNext.Visible = IIf(m_CurrentPageIndex < MaxPage, True, False)
            btnMovePrevouis.Visible = IIf(m_CurrentPageIndex = 0, False, True)
        Catch ex As Exception
            ' Throw rethrows with the original stack. Finally still resumes layout and clears
            ' BaseRender.SuspendPainting on every bind, whatever set it.
            Throw
        Finally
            ctlPanel.ResumeLayout()
            BaseRender.SuspendPainting = False
        End Try
    End Sub


    Private Sub ChangeToTablelayout()

    End Sub

    ''' <summary>
    ''' This binds the same item range as BindPage, but each button is docked to fill its cell and
    ''' given a fixed bold font, with no colors or images. The panel is hidden while it is rebuilt
    ''' and shown again in Finally.
    ''' </summary>
    Private Sub BindTablePage(ByVal PageIndex As Integer)
        ctlPanel.Visible = False
        Try

            Dim CurrentPageStartIndex As Integer
            Dim CurrentPageEndIndex As Integer
            Try
                ctlPanel.SuspendLayout()
                CurrentPageStartIndex = PageIndex * PageSize
                CurrentPageEndIndex = (CurrentPageStartIndex + PageSize) - 1
                If CurrentPageEndIndex > ItemsSource.Count - 1 Then CurrentPageEndIndex = ItemsSource.Count - 1
                ctlPanel.Controls.Clear()
                For i As Integer = CurrentPageStartIndex To CurrentPageEndIndex
                    Dim itm As ILineItem = ItemsSource.Item(i)
                    Dim btn As New ItemButton(itm.Name, itm.ID, Nothing, Nothing, itm.Status)
                    AddHandler btn.Item_Clicked, AddressOf RaiseItemClick
                    btn.Font = New Font("verdana", 8, FontStyle.Bold)
                    btn.Dock = DockStyle.Fill
                    AddHandler btn.Paint, AddressOf Btn_Paint
                    ctlPanel.Controls.Add(btn)
                Next
                m_CurrentPageIndex = PageIndex
                btnMoveNext.Visible = IIf(m_CurrentPageIndex < MaxPage, True, False)
                btnMovePrevouis.Visible = IIf(m_CurrentPageIndex = 0, False, True)
            Catch ex As Exception
                Throw
            End Try
        Finally
            ctlPanel.Visible = True
            ctlPanel.ResumeLayout()

        End Try
    End Sub

    Private Sub RaiseItemClick(ByVal sender As Object, ByVal itemID As Integer)
        RaiseEvent ItemClicked(sender, itemID)
    End Sub


    Private Sub btnMoveNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveNext.Click
        MoveNext()
    End Sub

    Private Sub btnMovePrevouis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovePrevouis.Click
        MovePervious()
    End Sub


#End Region


#Region "Alphabet Selection"

    ''' <summary>
    ''' When this is False, building the bar, letter clicks and clearing all return at once.
    ''' </summary>
    Public Property ShowAlphabetBar() As Boolean = True
    Private m_AlphaBuilt As Boolean
    ''' <summary>
    ''' This holds the indexes in pnl.Controls of buttons that match the last letter clicked. It
    ''' stays Nothing until the first click, but Btn_Paint reads it only while isSearching is True.
    ''' </summary>
    Private Property SelectedIndexs() As List(Of Integer)
    Private ctlPanel As Panel
    ''' <summary>
    ''' This keeps the floating letter label on top of the form's other controls whenever it is
    ''' shown.
    ''' </summary>
    Private Sub AlphabeltLabel_VisibliChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If lblCrAlpha.Visible Then
            lblCrAlpha.BringToFront()
            lblCrAlpha.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' This caches the first result of GetParentControl for all later calls.
    ''' </summary>
    Private prntMainControl As Control
    Dim lblCrAlpha As gLabel
    Private isSearching As Boolean

    ''' <summary>
    ''' crSecnond counts timer ticks since the last letter click. Because the test is crSecnond &gt;
    ''' maxSeconds, the selection clears on the fourth tick.
    ''' </summary>
    Private crSecnond As Integer = 0
    Private maxSeconds As Integer = 3
    ''' <summary>
    ''' This paints over the button after its own drawing: a light wash for buttons that match and a
    ''' darker gradient for the rest, and nothing when no search is active. Only the invalidated
    ''' ClipRectangle is filled.
    ''' </summary>
    Private Sub Btn_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        If isSearching Then
            If SelectedIndexs.Contains(pnl.Controls.IndexOf(sender)) Then
                Using gr As New Drawing2D.LinearGradientBrush(e.ClipRectangle, Color.FromArgb(50, 255, 255, 255), Color.FromArgb(20, Drawing.Color.DarkGray), Drawing2D.LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(gr, e.ClipRectangle)
                End Using
            Else
                Using gr As New Drawing2D.LinearGradientBrush(e.ClipRectangle, Color.FromArgb(90, 0, 0, 0), Drawing.Color.Gainsboro, Drawing2D.LinearGradientMode.Vertical)
                    e.Graphics.FillRectangle(gr, e.ClipRectangle)
                End Using
            End If
        End If

    End Sub


    ''' <summary>
    ''' The bar is built once, as a single column of 26 rows, each 100 / 26 percent high. Exceptions
    ''' are swallowed, and m_AlphaBuilt is set only on success, so a failed build is retried on the
    ''' next Load.
    ''' </summary>
    Private Sub BuildAlphabetButtons()
        Try
            If Not ShowAlphabetBar Then Return
            If m_AlphaBuilt Then Return

            tblAlph.ColumnStyles.Clear()
            tblAlph.RowStyles.Clear()
            tblAlph.Controls.Clear()
            Dim cols As Integer = 26
            Dim width As Single = 100 / (cols - 1)
            'Only Alphabet
            Dim tbSqr As Boolean = True
            If tbSqr Then
                tblAlph.ColumnCount = 1
                tblAlph.RowCount = cols
                tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                For j As Integer = 0 To tblAlph.RowCount - 1
                    tblAlph.RowStyles.Add(New RowStyle(SizeType.Percent, 100 / tblAlph.RowCount))
                Next
            Else
                For j As Integer = 0 To cols - 1
                    tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, width))
                Next
                tblAlph.ColumnCount = cols
                tblAlph.RowCount = 1
                For j As Integer = 0 To tblAlph.ColumnCount - 1
                    tblAlph.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100 / tblAlph.ColumnCount))
                Next
            End If

            Dim rwCnt As Integer = 0
            Dim clCnt As Integer = 0
            ' Keys.A to Keys.Z are 65 to 90, so ToString gives the letter.
            For i As Integer = Keys.A To Keys.Z
                Dim btn As New gButton
                Dim ky As Keys = CType(i, Keys)
                btn.Text = ky.ToString().Trim()
                btn.Margin = New Padding(0)
                btn.Padding = New Padding(0)
                btn.Parameters.BorderWidth = 0
                btn.TextAlign = ContentAlignment.MiddleCenter
                btn.Dock = DockStyle.Fill
                btn.Visible = True
                btn.Font = New System.Drawing.Font("Arial", 9, System.Drawing.FontStyle.Bold)
                btn.ForeColor = Color.White
                btn.Parameters.MouseHoverColors.BackColors = New Color() {System.Drawing.Color.Black, System.Drawing.Color.DarkBlue}
                btn.Parameters.GradiantType = Drawing2D.LinearGradientMode.Horizontal
                btn.Parameters.Colors.BackColors = New System.Drawing.Color() {System.Drawing.Color.Black, System.Drawing.Color.DarkGray, System.Drawing.Color.Black}
                btn.Parameters.Colors.ForeColor = System.Drawing.Color.White
                btn.BackColor = Drawing.Color.Black
                btn.RenderType = ButtonRenderType.Flat
                AddHandler btn.Click, AddressOf AlphaButtnClicked
                If tbSqr Then
                    If clCnt > cols Then
                        rwCnt = 1
                        clCnt = 0
                    End If
                    ' Controls.Add takes the column and then the row, so here each letter goes in
                    ' column 0 and row clCnt, which runs from A at 0 to Z at 25.
                    tblAlph.Controls.Add(btn, rwCnt, clCnt)
                    clCnt += 1
                Else
                    If clCnt > cols Then
                        rwCnt = 1
                        clCnt = 0
                    End If
                    tblAlph.Controls.Add(btn, clCnt, rwCnt)
                    clCnt += 1
                End If
                btn.Invalidate()
            Next
            BuildAlphabetLabel()
            tblAlph.Margin = New Padding(0)
            tblAlph.Invalidate()
            ' This flag is what makes later calls return early.
            m_AlphaBuilt = True
            tblAlph.Visible = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A click shows the big letter label beside the bar, marks the matching item buttons and
    ''' starts the countdown that clears them.
    ''' </summary>
    Private Sub AlphaButtnClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not ShowAlphabetBar Then Return
        Dim btn As Control = sender
        BuildAlphabetLabel()
        If Not lblCrAlpha Is Nothing Then
            Try
                lblCrAlpha.SuspendLayout()
                lblCrAlpha.Visible = False
                lblCrAlpha.Text = btn.Text.Trim()
                ' The top control's location is converted into the button's client coordinates,
                ' the form's Left and Top are added and the sign is flipped. That gives the
                ' button's screen position minus the form origin and the top control's location,
                ' which is then moved left by the button and label widths. Any failure here is
                ' swallowed.
                Dim pnt As Point = btn.PointToClient(GetParentControl(sender).Location)
                pnt.X += Me.ParentForm.Left
                pnt.Y += Me.ParentForm.Top
                pnt.X *= -1
                pnt.Y *= -1
                pnt.X -= (btn.Width + lblCrAlpha.Width)
                Dim lf = pnt.X
                Dim tp = pnt.Y
                lblCrAlpha.Left = lf
                lblCrAlpha.Top = tp
                If Not lblCrAlpha.Visible Then lblCrAlpha.Visible = True
                lblCrAlpha.BringToFront()
            Catch ex As Exception
            Finally
                lblCrAlpha.ResumeLayout()
            End Try
        End If
        isSearching = True
        Try
            pnl.SuspendLayout()
            SelectedIndexs = New List(Of Integer)
            For Each ctl As Control In pnl.Controls
                Try
                    ' Matching is a case-insensitive prefix test of each button's text against the
                    ' clicked letter, read late-bound from sender. Refresh repaints each button at
                    ' once, so Btn_Paint applies the new shading.
                    If ctl.Text.ToUpper.StartsWith(sender.text) Then
                        SelectedIndexs.Add(pnl.Controls.IndexOf(ctl))
                    Else
                        SelectedIndexs.Remove(pnl.Controls.IndexOf(ctl))
                    End If

                    ctl.Refresh()
                Catch ex As Exception

                Finally

                End Try
            Next
        Catch ex As Exception

        Finally
            pnl.ResumeLayout()
        End Try

        ' The countdown is reset, so repeated clicks keep the selection visible.
        crSecnond = 0
        lblCrAlpha.Refresh()
        ChangeTimerEnable(True)


    End Sub

    ''' <summary>
    ''' With isSearching cleared, the refresh repaints every button without the overlay.
    ''' </summary>
    Private Sub ClearAlphaSelection()
        If Not ShowAlphabetBar Then Return
        If Not lblCrAlpha Is Nothing Then
            lblCrAlpha.Visible = False
        End If
        isSearching = False
        pnl.Refresh()
    End Sub

    ''' <summary>
    ''' This walks up the parent chain and keeps the last ancestor that is not a Form, which is the
    ''' outermost control under the form. The first result is cached and returned for every later
    ''' call, whatever control is passed.
    ''' </summary>
    Private Function GetParentControl(ByVal ctl As Control)
        If Not prntMainControl Is Nothing Then Return prntMainControl
        Dim prnt As Control = ctl
        Dim prntGot As Control = ctl
        While Not prnt Is Nothing
            prnt = prnt.Parent
            If Not prnt Is Nothing AndAlso Not TypeOf prnt Is Form Then prntGot = prnt
        End While
        prntMainControl = prntGot
        Return prntGot
    End Function

    Private Sub tnr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tnr.Tick
        crSecnond += 1
        If crSecnond > maxSeconds Then
            crSecnond = 0
            ChangeTimerEnable(False)
            ClearAlphaSelection()
        End If
    End Sub

    ''' <summary>
    ''' The timer and the letter label are switched together, so the label is visible exactly while
    ''' the countdown runs.
    ''' </summary>
    Private Sub ChangeTimerEnable(ByVal value As Boolean)
        tnr.Enabled = value
        If Not lblCrAlpha Is Nothing Then
            lblCrAlpha.Visible = value
        End If

    End Sub

    ''' <summary>
    ''' The label is created once and added to the parent form, not to this control, so it can float
    ''' beside the bar. It returns quietly while there is no ParentForm, which is why each letter
    ''' click calls it again.
    ''' </summary>
    Private Sub BuildAlphabetLabel()
        Try
            If Me.ParentForm Is Nothing Then Return
            If lblCrAlpha Is Nothing AndAlso Not Me.ParentForm Is Nothing Then
                lblCrAlpha = New gLabel
                lblCrAlpha.AutoSize = False
                lblCrAlpha.Size = New Size(37, 33)
                lblCrAlpha.Font = New Font("Arial", 26, FontStyle.Bold)
                lblCrAlpha.ForeColor = Color.White
                lblCrAlpha.TextAlign = ContentAlignment.MiddleCenter
                If Me.ParentForm.Controls.Contains(lblCrAlpha) Then
                    Me.ParentForm.Controls.Remove(lblCrAlpha)
                End If
                Me.ParentForm.Controls.Add(lblCrAlpha)
                AddHandler lblCrAlpha.VisibleChanged, AddressOf AlphabeltLabel_VisibliChanged
                lblCrAlpha.BringToFront()
                lblCrAlpha.Visible = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub



#End Region

    ''' <summary>
    ''' Load builds the bar and sizes the page but binds nothing; the caller must set ItemsSource
    ''' and call BindData.
    ''' </summary>
    Private Sub ItemsPages_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BuildAlphabetButtons()
        prefaredPageSize()
    End Sub

    ''' <summary>
    ''' A resize changes PageSize, but the shown page keeps its old buttons until BindData runs
    ''' again.
    ''' </summary>
    Private Sub ItemsPages_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        prefaredPageSize()
    End Sub


End Class
