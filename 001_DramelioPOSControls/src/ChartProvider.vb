' Builds ZedGraph charts from item sales data: pie charts of item analysis rows, date-based bar
' charts from item objects or a DataTable, and line charts from the same two sources. The pie data
' comes from ReportList, which asks the host through the ReportListNeeded event each time it is
' read. The bar and line charts read ItList or Table and take their titles from Title, TitleX and
' TitleY. GetPiePane with its drop-down option creates a Quantity/Amount ComboBox on the control
' once, and later selections redraw the pie on the control remembered in base, which is the one
' passed last. Most chart methods clear the curves of the control's main GraphPane and redraw it,
' while AddPie adds a new pane to the MasterPane.
Imports ZedGraph
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports System.Windows.Forms

Public Class ChartProvider
    ''' <summary>
    ''' Raised on every read of ReportList. A handler supplies fresh data by assigning rptLst by
    ''' reference, or leaves it Nothing to keep the last list.
    ''' </summary>
    Public Event ReportListNeeded(ByRef rptLst As Dramelio.Data.SortBList(Of Reports.ItemAnalysisItem))
    ''' <summary>
    ''' Last list supplied through the event or the setter. ReportList returns it when no handler
    ''' supplies a list.
    ''' </summary>
    Private m_re As Dramelio.Data.SortBList(Of Reports.ItemAnalysisItem)
    Public Property ReportList() As Dramelio.Data.SortBList(Of Reports.ItemAnalysisItem)
        Get
            ' Starts as Nothing so that an unhandled event, or a handler that assigns nothing, is
            ' detected below and the cached list is kept.
            Dim retValue As Dramelio.Data.SortBList(Of Reports.ItemAnalysisItem) = Nothing
            RaiseEvent ReportListNeeded(retValue)
            If Not retValue Is Nothing Then
                m_re = retValue
            End If
            Return m_re
        End Get
        Set(ByVal value As Dramelio.Data.SortBList(Of Reports.ItemAnalysisItem))
            m_re = value
        End Set
    End Property
    Enum ChartProviderType
        ItemsCategories = 0
    End Enum
    ''' <summary>
    ''' Created lazily by GetPiePane with AddDropDownList True. AddPie and the drop-down branch of
    ''' GetPiePane read its SelectedIndex, so it must exist before they run: index 0 charts SalesQty
    ''' and index 1 charts Value.
    ''' </summary>
    Private ComboBox As ComboBox

    ''' <summary>
    ''' Redraws the pie when the user picks Quantity or Amount. SuspendLoading makes this return at
    ''' once while GetPiePane is still filling the box, because setting SelectedIndex there raises
    ''' this event.
    ''' </summary>
    Private Sub ComboBox_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If SuspendLoading Then Exit Sub
        ' Passes True, but the ComboBox already exists at this point, so it is not built again and
        ' only the slices are redrawn.
        GetPiePane(base)
        base.Focus()
    End Sub

    ''' <summary>
    ''' Adds a further pie pane to the control's MasterPane, 10 units from the top, with a width of
    ''' the control's width divided by 2.2 and half its height. For example, an 880 by 400 control
    ''' gives a 400 by 200 rectangle at (0, 10). Slice colours step through the KnownColor names in
    ''' enum order, and each slice is sized by SalesQty or Value as the ComboBox selects.
    ''' </summary>
    Public Function AddPie(ByVal ZG As ZedGraphControl) As ZedGraph.GraphPane
        base = ZG
        Dim G As ZedGraph.GraphPane = New ZedGraph.GraphPane()
        ' The MasterPane keeps each added pane, so every call adds another pane beside the
        ' existing ones.
        ZG.MasterPane.Add(G)
        G.CurveList.Clear()
        Dim pnR As New RectangleF(0, 10, ZG.Width / 2.2, CType(ZG.Height / 2, Single))
        G.Rect = pnR
        G.Title.Text = "My Test Date Graph"
        G.XAxis.Title.Text = "X Value"
        G.YAxis.Title.Text = "My Y Axis"

        G.Fill = New Fill(basePOSPreferences.DefaultBackColor, Brushes.LightSteelBlue, 45)
        G.Chart.Fill.Type = FillType.None
        G.Legend.Position = LegendPos.InsideTopRight
        G.Legend.IsHStack = False
        G.Legend.IsVisible = False

        Dim list As New PointPairList()
        Dim clr, xClr As Color
        Dim clrIndx As Integer
        Dim clrNames() As String
        Dim clrList As ArrayList
        Dim clrPtr As Integer

        clr = Color.Maroon : xClr = clr
        clrIndx = clr.R

        clrList = New ArrayList()
        clrNames = [Enum].GetNames(GetType(KnownColor))
        clrPtr = 0

        ' Reading ReportList raises ReportListNeeded, so the host can supply the rows at this
        ' moment.
        For Each x As Reports.ItemAnalysisItem In ReportList
            ' The name is parsed back into its KnownColor value. The pointer wraps to the first
            ' name after the last one, so colours repeat only after every known colour has been
            ' used.
            xClr = Color.FromKnownColor(CType([Enum].Parse(GetType(KnownColor), clrNames(clrPtr)), KnownColor))
            clrPtr += 1
            If clrPtr > clrNames.Length - 1 Then clrPtr = 0
            Dim theVal As Decimal
            If ComboBox.SelectedIndex = 0 Then
                theVal = x.SalesQty
            End If
            If ComboBox.SelectedIndex = 1 Then
                theVal = x.Value
            End If
            G.AddPieSlice(CDbl(theVal), xClr, Color.Red, 45.0, 0, x.ItemName)
        Next x

        ZG.AxisChange()
        ZG.Invalidate()
        Return G
    End Function
    Public Function GetPiePane(ByVal ZG As ZedGraphControl) As ZedGraph.GraphPane
        Return GetPiePane(ZG, True)
    End Function
    ''' <summary>
    ''' Maps a slice index to a fixed palette of 23 entries. The palette is filled into the shared
    ''' ColorsCol on the first call, so all instances use it. Indexes past 22 give WhiteSmoke: the
    ''' 24th slice, at index 23, is drawn WhiteSmoke.
    ''' </summary>
    Public Shared Function GetColor(ByVal index As Int32) As Color
        If ColorsCol.Count = 0 Then
            With ColorsCol
                .Clear()
                .Add(Color.Green)
                .Add(Color.Red)
                .Add(Color.Wheat)
                .Add(Color.Yellow)
                .Add(Color.Blue)
                .Add(Color.SteelBlue)
                .Add(Color.LightSteelBlue)
                .Add(Color.Lime)
                .Add(Color.LightYellow)
                .Add(Color.Chartreuse)
                .Add(Color.Aqua)
                .Add(Color.LightSkyBlue)
                .Add(Color.Lavender)
                .Add(Color.Plum)
                .Add(Color.Aquamarine)
                .Add(Color.Pink)
                .Add(Color.Teal)
                .Add(Color.GreenYellow)
                .Add(Color.PaleGoldenrod)
                .Add(Color.Thistle)
                .Add(Color.LightYellow)
                .Add(Color.LightYellow)
                .Add(Color.LightYellow)
            End With
        End If
        ' Only the upper bound is checked. Callers in this class start at 0 and count upward.
        If index > ColorsCol.Count - 1 Then Return Color.WhiteSmoke
        Return CType(ColorsCol.Item(index), Color)
    End Function
    ''' <summary>
    ''' Shared by every ChartProvider. It holds Color values boxed in an ArrayList, and GetColor
    ''' unboxes them with CType.
    ''' </summary>
    Private Shared ColorsCol As New ArrayList
    ''' <summary>
    ''' True only while GetPiePane builds the ComboBox, so the selection handler ignores the change
    ''' made during setup.
    ''' </summary>
    Private SuspendLoading As Boolean
    ''' <summary>
    ''' Draws a pie of ReportList on the control's main GraphPane and replaces its curves. With
    ''' AddDropDownList, the slice size follows the ComboBox, which is created on first use. Without
    ''' it, the slice size is always Value. The largest slice and the smallest non-zero slice are
    ''' pulled out, and labels show name, value and percent.
    ''' </summary>
    Public Function GetPiePane(ByVal ZG As ZedGraphControl, ByVal AddDropDownList As Boolean) As ZedGraph.GraphPane
        '' create 3D pie chart
        base = ZG
        If AddDropDownList Then
            ' Only the first call builds the box, so a single SelectedIndexChanged handler is
            ' attached however often the pie is redrawn.
            If ComboBox Is Nothing Then
                Try
                    ' Set before SelectedIndex is assigned below. The Finally block clears it
                    ' again even if building the box fails.
                    SuspendLoading = True
                    ComboBox = New System.Windows.Forms.ComboBox
                    ComboBox.Visible = True
                    ComboBox.Items.Add("Quantity")
                    AddHandler ComboBox.SelectedIndexChanged, AddressOf ComboBox_SelectionChanged
                    ComboBox.Items.Add("Amount")
                    ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                    ' Raises SelectedIndexChanged, and the handler returns at once because
                    ' SuspendLoading is still True.
                    ComboBox.SelectedIndex = 0
                    ZG.Controls.Add(ComboBox)
                Catch ex As Exception : Dramelio.Common.Services.WriteToEventLog(ex.ToString(), EventLogEntryType.Error, "Generating Chart", "SolveTro")
                Finally : SuspendLoading = False
                End Try

            End If
        End If

        ' Unlike AddPie, this uses the control's own main pane, so repeated calls redraw the same
        ' pane.
        Dim G As ZedGraph.GraphPane = ZG.GraphPane
        Dim M As ZedGraph.MasterPane = ZG.MasterPane
        G.CurveList.Clear()

        G.Title.Text = Title
        G.XAxis.Title.Text = "X Value"
        G.YAxis.Title.Text = "My Y Axis"
        ZG.BackColor = Color.Blue
        M.Fill = New Fill(basePOSPreferences.DefaultBackColor, Brushes.AntiqueWhite, FillType.GradientByColorValue)
        G.Chart.Fill.Type = FillType.GradientByColorValue

        M.Legend.Position = LegendPos.Right
        G.Legend.Position = LegendPos.Right
        M.Legend.IsHStack = False
        ZG.IsZoomOnMouseCenter = True
        ZG.ZoomButtons = Windows.Forms.MouseButtons.Left
        ZG.ZoomButtons2 = Windows.Forms.MouseButtons.Right
        M.IsUniformLegendEntries = True
        M.Legend.IsVisible = False
        M.Margin.All = 1
        M.InnerPaneGap = 1
        G.Legend.IsVisible = True
        ' Becomes True once any slice is sized by Value, which gives the labels two decimal
        ' places. Quantities are labelled as whole numbers.
        Dim ShowValue As Boolean
        Dim list As New PointPairList()
        Dim clr, xClr As Color
        Dim clrIndx As Integer
        Dim clrNames() As String
        Dim clrList As ArrayList
        Dim clrPtr As Integer

        clr = Color.Maroon : xClr = clr
        clrIndx = clr.R

        clrList = New ArrayList()
        clrNames = [Enum].GetNames(GetType(KnownColor))
        clrPtr = 0

        ' BIG tracks the largest value starting from 0, and small tracks the smallest non-zero
        ' value, with 0 meaning not yet set. For example, values 5, 0, 12 and 3 leave BIG = 12 and
        ' small = 3.
        Dim BIG, small As Decimal
        For Each x As Reports.ItemAnalysisItem In ReportList
            ' clrPtr wraps at the number of KnownColor names, which is larger than the palette, so
            ' slices past the palette's end get WhiteSmoke from GetColor.
            xClr = GetColor(clrPtr)
            clrPtr += 1
            If clrPtr > clrNames.Length - 1 Then clrPtr = 0
            Dim theVal As Decimal
            If AddDropDownList Then
                If ComboBox.SelectedIndex = 0 Then
                    theVal = x.SalesQty
                End If
                If ComboBox.SelectedIndex = 1 Then
                    theVal = x.Value
                    ShowValue = True
                End If
            Else
                theVal = x.Value
                ShowValue = True
            End If
            ' The border uses the fill colour, and the border width is set to 0 in the loop below.
            G.AddPieSlice(CDbl(theVal), xClr, xClr, 45.0, 0, x.ItemName)

            If theVal > BIG Then BIG = theVal
            If (small > theVal OrElse small = 0) AndAlso theVal <> 0 Then small = theVal
        Next x

        Dim Exploded As Decimal = Nothing
        ' The casts to PieItem hold because the curve list was cleared above and only pie slices
        ' were added since then.
        For i As Integer = 0 To G.CurveList.Count - 1
            ' assign labels as Value and Percentage. This is not affected 
            ' by whether or not values are shown
            CType(G.CurveList(i), PieItem).LabelType = PieLabelType.Name_Value_Percent
            CType(G.CurveList(i), PieItem).LabelDetail.FontSpec.Size = 10
            CType(G.CurveList(i), PieItem).LabelDetail.FontSpec.IsBold = True

            CType(G.CurveList(i), PieItem).Border.Width = 0

            If ShowValue Then
                CType(G.CurveList(i), PieItem).ValueDecimalDigits = 2
            Else
                CType(G.CurveList(i), PieItem).ValueDecimalDigits = 0
            End If

            ' expolode a few slices
            If Exploded = 0 Then Exploded = 0.1 Else Exploded = 0
            ' The smallest-value test runs first, so when every slice has the same value, all of
            ' them are moved out by 0.1. If every value is 0, small stays 0 and each slice matches
            ' it. With 5, 0, 12 and 3, the 3 slice moves 0.1, the 12 slice moves 0.2 and the
            ' others stay in place.
            If CType(G.CurveList(i), PieItem).Value = CDbl(small) Then
                CType(G.CurveList(i), PieItem).Displacement = 0.1
            Else
                If CType(G.CurveList(i), PieItem).Value = CDbl(BIG) Then
                    CType(G.CurveList(i), PieItem).Displacement = 0.2
                Else
                    CType(G.CurveList(i), PieItem).Displacement = 0
                End If
            End If

        Next

        ' AxisChange recalculates the layout. Invalidate and Refresh then make the control repaint
        ' straight away rather than on a later paint.
        ZG.AxisChange()
        ZG.Invalidate()
        ZG.Refresh()

        Return G
    End Function
    ''' <summary>
    ''' Adds a line curve to the main pane without clearing existing curves. Each ReportList item
    ''' first adds a point at (0, 0), since XValue and YValue still hold their defaults there. Then
    ''' 37 sine points follow for X = 0 to 36, with a period of 30: X = 7.5 gives 1 and X = 15 gives
    ''' about 0.
    ''' </summary>
    Public Function GetXYPane(ByVal ZG As ZedGraphControl) As ZedGraph.GraphPane

        Dim G As ZedGraph.GraphPane = ZG.GraphPane

        G.Title.Text = "My Test Date Graph"
        G.XAxis.Title.Text = "X Value"
        G.YAxis.Title.Text = "My Y Axis"
        Dim XValue As Double, YValue As Double

        Dim list As PointPairList = New PointPairList()
        For Each x As Reports.ItemAnalysisItem In ReportList
            list.Add(XValue, YValue)
        Next x
        For XValue = 0 To 36
            YValue = Math.Sin(XValue * Math.PI / 15.0)
            list.Add(XValue, YValue)
        Next XValue

        ' Create A Curve In The Pane
        Dim myCurve As LineItem = G.AddCurve("My Curve", list, Color.Blue, SymbolType.Circle)

        ' Set the Fill for the curve
        myCurve.Line.Fill = New Fill(Color.White, Color.Red, 45.0F)
        myCurve.Symbol.Fill = New Fill(Color.White)

        ' Set the Fill For The Chart Background
        G.Chart.Fill = New Fill(Color.White, Color.LightGoldenrodYellow, 45.0F)

        ' Set The Fill for the Axes "Pane Frame"
        G.Fill = New Fill(Color.White, Color.FromArgb(220, 220, 255), 45.0F)

        ZG.AxisChange()
        Return G
    End Function

    ''' <summary>
    ''' Control passed last to AddPie or GetPiePane. The ComboBox handler redraws the pie on this
    ''' control.
    ''' </summary>
    Private base As ZedGraphControl
    ''' <summary>
    ''' Source for the item-based bar and line charts. It starts as an empty list.
    ''' </summary>
    Private m_itList As New Templates.ItemObjects
    Public Property ItList() As Templates.ItemObjects
        Get
            Return m_itList
        End Get
        Set(value As Templates.ItemObjects)
            m_itList = value
        End Set
    End Property

    ''' <summary>
    ''' Source for the table-based charts. It starts as an empty DataTable, so those charts draw no
    ''' points until a table is assigned.
    ''' </summary>
    Private m_Table As New System.Data.DataTable
    Public Property Table() As System.Data.DataTable
        Get
            Return m_Table
        End Get
        Set(value As System.Data.DataTable)
            m_Table = value
        End Set
    End Property

    ''' <summary>
    ''' Used as the title of the main pie pane and of the two date bar charts.
    ''' </summary>
    Private m_Title As String

    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(value As String)
            m_Title = value
        End Set
    End Property

    ''' <summary>
    ''' The date bar charts copy this to the X axis title and then hide that title.
    ''' </summary>
    Private m_TitleX As String

    Public Property TitleX() As String
        Get
            Return m_TitleX
        End Get
        Set(value As String)
            m_TitleX = value
        End Set
    End Property

    ''' <summary>
    ''' The date bar charts copy this to the Y axis title and then hide that title.
    ''' </summary>
    Private m_TitleY As String

    Public Property TitleY() As String
        Get
            Return m_TitleY
        End Get
        Set(value As String)
            m_TitleY = value
        End Set
    End Property


    ''' <summary>
    ''' Draws one bar per ItList item on a date X axis, with theValue3 giving the day and theValue
    ''' the height. Each bar is labelled with its value followed by the hour of its item's date. Any
    ''' error is shown in a message box, and the chart is left as far as it got.
    ''' </summary>
    Public Sub CreateItemsDateChart(ByRef ZCh As ZedGraphControl)
        Try


            Dim pane As GraphPane = ZCh.GraphPane

            ' Set the titles and axis labels
            pane.CurveList.Clear()
            ' Recalculates the axes after clearing, before the new curve is added.
            ZCh.AxisChange()
            ' Makes the chart fill its parent control.
            ZCh.Dock = DockStyle.Fill
            pane.Title.Text = Me.Title
            pane.XAxis.Title.Text = TitleX
            pane.YAxis.Title.Text = TitleY

            Dim txtfont2 As FontSpec = New FontSpec("arial", 9.0F, System.Drawing.Color.Black, True, False, False)
            Dim NumFont As FontSpec = New FontSpec("arial", 8.0F, System.Drawing.Color.Black, False, False, False)
            txtfont2.Border.IsVisible = False
            NumFont.Border.IsVisible = False
            pane.YAxis.IsVisible = True
            pane.YAxis.Title.IsVisible = False
            pane.XAxis.Title.IsVisible = False
            pane.YAxis.Title.FontSpec = txtfont2
            pane.XAxis.Title.FontSpec = txtfont2
            pane.XAxis.Scale.FontSpec = NumFont
            pane.YAxis.Scale.FontSpec = NumFont

            Dim list As PointPairList = New PointPairList()
            Dim listTxt As PointPairList = New PointPairList()
            Dim i As Integer = 0
            Dim LMax1 As Integer = 0
            Dim LMin1 As Integer = 0
            For Each it As Templates.ItemObject In ItList
                i += 1
                Dim D As Date
                D = it.theValue3
                ' Only year, month and day are kept, so the result is a whole day number and items
                ' on the same day get the same X value.
                Dim xxDate As XDate = New XDate(D.Year, D.Month, D.Day)
                Dim DD As Double = xxDate

                ' LMax1 and LMin1 are Integers, which hold whole day numbers exactly. A LMin1 of 0
                ' means unset. With days 45000 and 45003, the axis below spans 44999 to 45004.
                If LMax1 < DD Then LMax1 = DD
                If LMin1 > DD Or LMin1 = 0 Then LMin1 = DD
                list.Add(DD, it.theValue)
            Next
            Dim myBar As BarItem = pane.AddBar("Sales", list, Color.Blue)

            pane.Chart.Fill = New Fill(Color.White, Color.FromArgb(255, 255, 166), 45.0F)
            pane.XAxis.Type = AxisType.Date
            ' A day is added at each end, so the first and last bars show whole however few days
            ' the chart covers. With an empty list the minimum stays 0.
            LMax1 = LMax1 + 1
            pane.XAxis.Scale.Max = LMax1
            If LMin1 > 0 Then LMin1 = LMin1 - 1
            pane.XAxis.Scale.Min = LMin1

            ' Bars rise from the X axis, one per date.
            pane.BarSettings.Base = BarBase.X

            ' use our new function to put values above the bars

            pane.GraphObjList.Clear()
            ' Puts a bold 8-point Arial label above the end of each bar, with the value formatted
            ' with no decimals.
            BarItem.CreateBarLabels(pane, False, "f0", "Arial", 8, System.Drawing.Color.Black, True, False, False)

            Dim I1 As Integer
            For I1 = 0 To pane.GraphObjList.Count - 1
                If TypeOf (pane.GraphObjList(I1)) Is TextObj Then
                    Dim text As TextObj = CType(pane.GraphObjList(I1), TextObj)
                    ' Label I1 is matched to item I1 by position in GraphObjList. This holds only
                    ' while that list contains nothing but the labels from CreateBarLabels, and
                    ' this code clears that list before creating them.
                    If I1 < itList.Count Then
                        Dim D As Date
                        D = itList(I1).theValue3
                        ' The "hh" format gives the 12-hour hour in two digits, so a bar of 250
                        ' whose item is dated 15:40 is labelled "250 03", and a date at midnight
                        ' gives "12".
                        text.Text += " "
                        text.Text += D.ToString("hh")
                    End If
                End If
            Next
            pane.XAxis.Scale.Align = AlignP.Outside

            ' Calculate the Axis Scale Ranges
            ZCh.AxisChange()
            ZCh.Invalidate()
        Catch ex As Exception
            ' Errors stop the drawing and are reported to the user rather than passed on to the
            ' caller.
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Same bar chart as CreateItemsDateChart, but built from the rows of Table. Column
    ''' DateClnIndex gives the day, and column ValueClnIndex gives the height.
    ''' </summary>
    Public Sub CreateTableDateChart(ByRef ZCh As ZedGraphControl, ByVal DateClnIndex As Int32, ByVal ValueClnIndex As Int32)
        Try

            Dim pane As GraphPane = ZCh.GraphPane

            ' Set the titles and axis labels
            pane.CurveList.Clear()
            ZCh.AxisChange()
            ZCh.Dock = DockStyle.Fill
            pane.Title.Text = Me.Title
            pane.XAxis.Title.Text = TitleX
            pane.YAxis.Title.Text = TitleY

            Dim txtfont2 As FontSpec = New FontSpec("arial", 9.0F, System.Drawing.Color.Black, True, False, False)
            Dim NumFont As FontSpec = New FontSpec("arial", 8.0F, System.Drawing.Color.Black, False, False, False)
            txtfont2.Border.IsVisible = False
            NumFont.Border.IsVisible = False
            pane.YAxis.IsVisible = True
            pane.YAxis.Title.IsVisible = False
            pane.XAxis.Title.IsVisible = False
            pane.YAxis.Title.FontSpec = txtfont2
            pane.XAxis.Title.FontSpec = txtfont2
            pane.XAxis.Scale.FontSpec = NumFont
            pane.YAxis.Scale.FontSpec = NumFont

            Dim list As PointPairList = New PointPairList()
            Dim listTxt As PointPairList = New PointPairList()

            Dim i As Integer = 0
            Dim LMax1 As Integer = 0
            Dim LMin1 As Integer = 0
            For Each row As System.Data.DataRow In Me.Table.Rows
                i = i + 1
                Dim D As Date
                ' The cell is converted implicitly to Date. A DBNull or non-date cell throws, and
                ' the message box below reports it.
                D = row(DateClnIndex)
                Dim xxDate As XDate = New XDate(D.Year, D.Month, D.Day)
                Dim DD As Double = xxDate

                If LMax1 < DD Then LMax1 = DD
                If LMin1 > DD Or LMin1 = 0 Then LMin1 = DD
                ' Val reads the leading number from the cell's text, so "12.5 kg" gives 12.5 and
                ' text with no leading digits gives 0.
                list.Add(DD, Val(row(ValueClnIndex)))
            Next
            Dim myBar As BarItem = pane.AddBar("Sales", list, Color.Blue)

            pane.Chart.Fill = New Fill(Color.White, Color.FromArgb(255, 255, 166), 45.0F)
            pane.XAxis.Type = AxisType.Date
            LMax1 = LMax1 + 1
            pane.XAxis.Scale.Max = LMax1
            If LMin1 > 0 Then LMin1 = LMin1 - 1
            pane.XAxis.Scale.Min = LMin1

            pane.BarSettings.Base = BarBase.X

            ' use our new function to put values above the bars

            pane.GraphObjList.Clear()
            ' GraphObjList is cleared just before this call, so text object I1 lines up with row
            ' I1 in the loop below.
            BarItem.CreateBarLabels(pane, False, "f0", "Arial", 8, System.Drawing.Color.Black, True, False, False)

            Dim I1 As Integer
            For I1 = 0 To pane.GraphObjList.Count - 1
                If TypeOf (pane.GraphObjList(I1)) Is TextObj Then
                    Dim text As TextObj = CType(pane.GraphObjList(I1), TextObj)
                    If I1 < Me.Table.Rows.Count Then
                        Dim D As Date
                        D = Table.Rows(I1)(DateClnIndex)
                        text.Text += " "
                        text.Text += D.ToString("hh")
                    End If
                End If
            Next
            pane.XAxis.Scale.Align = AlignP.Outside

            ' Calculate the Axis Scale Ranges
            ZCh.AxisChange()
            ZCh.Invalidate()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Draws one smoothed red line through ItList, with X taken from GetValue(XIndex), Y from
    ''' GetValue(YIndex), and each point tagged with the item's theName. The X axis type comes from
    ''' chrtType. Each end of the range is widened by 0.1 percent of its own value, so a maximum of
    ''' 2000 becomes 2002 and a minimum of 1000 becomes 999.
    ''' </summary>
    Public Sub CreateCurveItemsChart(ByRef ZCh As ZedGraphControl, ByVal XIndex As Int32, ByVal YIndex As Int32, ByVal chrtType As ZedGraph.AxisType)
        Try

            Dim pane As GraphPane = ZCh.GraphPane

            ' Set the titles and axis labels
            pane.CurveList.Clear()
            ZCh.AxisChange()
            ZCh.Dock = DockStyle.Fill
            ' The titles here are fixed rather than taken from Title, TitleX or TitleY, and both
            ' axis titles are hidden below.
            pane.Title.Text = "Sales And Expense Chart"
            pane.XAxis.Title.Text = "Dates"
            pane.YAxis.Title.Text = "t"
            ' Configure text fonts
            Dim txtfont2 As FontSpec = New FontSpec("arial", 9.0F, System.Drawing.Color.Black, True, False, False)
            Dim NumFont As FontSpec = New FontSpec("arial", 8.0F, System.Drawing.Color.Black, False, False, False)
            txtfont2.Border.IsVisible = False
            NumFont.Border.IsVisible = False
            pane.YAxis.IsVisible = True
            pane.YAxis.Title.IsVisible = False
            pane.XAxis.Title.IsVisible = False
            pane.YAxis.Title.FontSpec = txtfont2
            pane.XAxis.Title.FontSpec = txtfont2
            pane.XAxis.Scale.FontSpec = NumFont
            pane.YAxis.Scale.FontSpec = NumFont

            Dim list As PointPairList = New PointPairList()
            Dim listTxt As PointPairList = New PointPairList()
            Dim i As Integer = 0
            Dim LMax1 As Double = 0
            Dim LMin1 As Double = 0
            For Each itm As Templates.ItemObject In Me.ItList
                i += 1
                ' CDbl throws on a non-numeric X, which ends in the message box. Y goes through
                ' Val instead and becomes 0 on text without a leading number.
                Dim x As Double = CDbl(itm.GetValue(XIndex))
                If LMax1 < x Then LMax1 = x
                If LMin1 > x Or LMin1 = 0 Then LMin1 = x
                Dim y2 As Double = Val(itm.GetValue(YIndex))
                ' The item's name is stored as the tag of the point.
                listTxt.Add(x, y2, itm.theName)
            Next
            Dim myCurve2 As LineItem = pane.AddCurve("exp", listTxt, Color.Red, SymbolType.Circle)
            myCurve2.Symbol.Type = SymbolType.Diamond
            ' Shows "exp" as this curve's legend entry.
            myCurve2.Label.IsVisible = True
            myCurve2.Line.Style = Drawing2D.DashStyle.Solid
            myCurve2.Line.Width = 5
            myCurve2.Line.IsSmooth = True
            pane.Chart.Fill = New Fill(Color.White, Brushes.Gainsboro, 45)
            pane.XAxis.Type = chrtType
            LMax1 = LMax1 + (LMax1 * 0.1 / 100)
            pane.XAxis.Scale.Max = LMax1
            If LMin1 > 0 Then LMin1 = LMin1 - (LMin1 * 0.1 / 100)
            pane.XAxis.Scale.Min = LMin1

            pane.BarSettings.Base = BarBase.X

            ' use our new function to put values above the bars

            BarItem.CreateBarLabels(pane, False, "f0", "Arial", 8, System.Drawing.Color.Black, True, False, False)

            ' This method does not clear GraphObjList, so the pairing of object I1 with item I1
            ' holds only when the list is empty before the call.
            For I1 As Integer = 0 To pane.GraphObjList.Count - 1
                If TypeOf (pane.GraphObjList(I1)) Is TextObj Then
                    Dim Txt As TextObj = CType(pane.GraphObjList(I1), TextObj)
                    If I1 < itList.Count Then
                        Dim D As String
                        ' The label is extended with the text of the item's X value.
                        D = CStr(itList(I1).GetValue(XIndex))
                        Txt.Text += " "
                        Txt.Text += D
                    End If
                End If
            Next I1
            pane.XAxis.Scale.Align = AlignP.Outside

            ' Calculate the Axis Scale Ranges
            ZCh.AxisChange()
            ZCh.Invalidate()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Draws a red line through the rows of Table, with X from column XIndex and Y from column
    ''' YIndex. Both are converted implicitly to Double, so a DBNull or non-numeric cell throws into
    ''' the message box. The date axis is padded by one unit on each side: X values from 45000 to
    ''' 45010 give an axis from 44999 to 45011.
    ''' </summary>
    Public Sub CreateCurveTableChart(ByRef ZCh As ZedGraphControl, ByVal XIndex As Int32, ByVal YIndex As Int32)
        Try

            Dim pane As GraphPane = ZCh.GraphPane

            ' Set the titles and axis labels
            pane.CurveList.Clear()
            ZCh.AxisChange()
            ZCh.Dock = DockStyle.Fill
            pane.Title.Text = "Sales And Expense Chart"
            pane.XAxis.Title.Text = "Dates"
            pane.YAxis.Title.Text = "t"
            ' Configure text fonts
            Dim txtfont2 As FontSpec = New FontSpec("arial", 9.0F, System.Drawing.Color.Black, True, False, False)
            Dim NumFont As FontSpec = New FontSpec("arial", 8.0F, System.Drawing.Color.Black, False, False, False)
            txtfont2.Border.IsVisible = False
            NumFont.Border.IsVisible = False
            pane.YAxis.IsVisible = True
            pane.YAxis.Title.IsVisible = False
            pane.XAxis.Title.IsVisible = False
            pane.YAxis.Title.FontSpec = txtfont2
            pane.XAxis.Title.FontSpec = txtfont2
            pane.XAxis.Scale.FontSpec = NumFont
            pane.YAxis.Scale.FontSpec = NumFont

            Dim list As PointPairList = New PointPairList()
            Dim listTxt As PointPairList = New PointPairList()
            Dim i As Integer = 0
            Dim LMax1 As Double = 0
            Dim LMin1 As Double = 0
            For Each row As System.Data.DataRow In Me.Table.Rows
                i = i + 1
                Dim x As Double = row(XIndex)
                If LMax1 < x Then LMax1 = x
                If LMin1 > x Or LMin1 = 0 Then LMin1 = x
                Dim y2 As Double = row(YIndex)
                listTxt.Add(x, y2)
            Next
            Dim myCurve2 As LineItem = pane.AddCurve("exp", listTxt, Color.Red, SymbolType.Circle)
            ' Hides this curve from the legend, unlike CreateCurveItemsChart.
            myCurve2.Label.IsVisible = False
            pane.Chart.Fill = New Fill(Color.White, Color.FromArgb(255, 255, 166), 45.0F)
            pane.XAxis.Type = AxisType.Date
            LMax1 = LMax1 + 1
            pane.XAxis.Scale.Max = LMax1
            If LMin1 > 0 Then LMin1 = LMin1 - 1
            pane.XAxis.Scale.Min = LMin1

            pane.BarSettings.Base = BarBase.X

            ' use our new function to put values above the bars

            BarItem.CreateBarLabels(pane, False, "f0", "Arial", 8, System.Drawing.Color.Black, True, False, False)

            Dim I1 As Integer
            For I1 = 0 To pane.GraphObjList.Count - 1
                If TypeOf (pane.GraphObjList(I1)) Is TextObj Then
                    Dim text As TextObj = CType(pane.GraphObjList(I1), TextObj)
                    ' As in CreateCurveItemsChart, GraphObjList is not cleared here, so row I1
                    ' matches text object I1 only when the list starts empty.
                    If I1 < Me.Table.Rows.Count Then
                        Dim D As String
                        ' The X cell is converted implicitly to String before it is appended to
                        ' the label.
                        D = Table.Rows(I1)(XIndex)
                        text.Text += " "
                        text.Text += D
                    End If
                End If
            Next
            pane.XAxis.Scale.Align = AlignP.Outside

            ' Calculate the Axis Scale Ranges
            ZCh.AxisChange()
            ZCh.Invalidate()
        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

End Class
