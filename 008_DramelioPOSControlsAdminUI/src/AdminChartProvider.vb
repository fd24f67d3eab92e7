' Draws a line chart on a ZedGraph control from the items in ItList. It first resets the pane and
' styles the axis titles and scale fonts. It then adds one point per item, using the X and Y
' column indexes, and fits the X range to the smallest and largest X values. Finally, it appends
' each item's X value to the text labels overlaid on the chart and recalculates the axes.
Imports System.Drawing.Drawing2D
Imports Dramelio.POS.Controls.Base
Imports Dramelio.POS.Controls
Imports Dramelio.Templates
Imports Dramelio.POS.Controls.Admin

Public Class AdminChartProvider
    Inherits ChartProvider


    ''' <summary>
    ''' Rebuilds the whole pane on every call, so the caller's control must already exist; chrtType
    ''' sets the X axis scale type, such as linear or date.
    ''' </summary>
    Public Sub CreateCurveItemsChart2(ByRef ZCh As ZedGraph.ZedGraphControl, ByVal XIndex As Integer, ByVal YIndex As Integer, ByVal chrtType As ZedGraph.AxisType)
        ' Any exception ends the method silently and leaves the chart partly configured, for
        ' example when CDbl cannot convert an X value.
        Try
            '   background initialization:
            Dim CP As ZedGraph.GraphPane = ZCh.GraphPane
            ' Clearing the curves first stops repeated calls from stacking old curves on the new
            ' one.
            CP.CurveList.Clear()
            ZCh.IsShowPointValues = True
            ZCh.AxisChange()
            ZCh.Dock = DockStyle.Fill
            CP.XAxis.Title.Text = TitleX
            CP.YAxis.Title.Text = TitleY
            Dim XTitleFont As New ZedGraph.FontSpec("Tahoma", 9, Color.Black, True, False, False)
            Dim XScaleFont As New ZedGraph.FontSpec("Tahoma", 8, Color.Black, False, False, False)
            XTitleFont.Border.IsVisible = False
            XScaleFont.Border.IsVisible = False
            CP.YAxis.IsVisible = True
            CP.YAxis.Title.IsVisible = True
            CP.XAxis.Title.IsVisible = True
            CP.YAxis.Title.FontSpec = XTitleFont
            CP.XAxis.Title.FontSpec = XTitleFont
            CP.XAxis.Scale.FontSpec = XScaleFont
            CP.YAxis.Scale.FontSpec = XScaleFont
            '-----
            ' first create the point pair list
            Dim pointPairlist As New ZedGraph.PointPairList
            Dim pointPairlist2 As New ZedGraph.PointPairList
            'create the curve
            Dim myCurve As ZedGraph.LineItem
            Dim i As Integer = 0
            ' Because xMax starts at 0, all-negative X values such as -5 and -2 leave the upper
            ' bound at 0.
            Dim xMax As Double = 0
            Dim xMin As Double = 0
            For Each It As ItemObject In ItList
                i += 1 ' <= number of points
                Dim xvalue As Double = CDbl(It.GetValue(XIndex))
                If xMax < xvalue Then xMax = xvalue
                ' xMin is taken from the first item, then lowered by any smaller value.
                If i = 1 Or xMin > xvalue Then xMin = xvalue 'x increasing only
                ' Val reads only a leading number, so "12abc" gives 12 and "abc" gives 0 rather
                ' than failing.
                Dim yvalue As Double = Val(It.GetValue(YIndex))
                pointPairlist2.Add(xvalue, yvalue, It.theName)
            Next
            ' The Circle symbol passed here is replaced by Diamond on the next line.
            myCurve = CP.AddCurve("exp", pointPairlist2, Color.Red, ZedGraph.SymbolType.Circle)
            myCurve.Symbol.Type = ZedGraph.SymbolType.Diamond
            myCurve.Label.IsVisible = True
            myCurve.Line.Style = System.Drawing.Drawing2D.DashStyle.Solid
            myCurve.Line.Width = 5
            myCurve.Line.IsSmooth = True
            '  then set the background color of the chart to gainsboro
            CP.Chart.Fill = New ZedGraph.Fill(Color.White, Brushes.Gainsboro, 45)
            CP.XAxis.Type = chrtType
            ' Pads the range by 0.1 percent: 2000 gives 2002, and 500 gives 500.5.
            xMax = xMax + (xMax * 0.1) / 100
            CP.XAxis.Scale.Max = xMax
            ' Only a positive minimum is padded, so 500 gives 499.5, while 0 or negative values
            ' stay unchanged.
            If xMin > 0 Then xMin = xMin - (xMin * 0.1) / 100
            CP.XAxis.Scale.Min = xMin
            'add bar
            CP.BarSettings.Base = ZedGraph.BarBase.X
            ZedGraph.BarItem.CreateBarLabels(CP, False, "f0", "Arial", 8, Color.Black, True, False, False)
            ' Place text inside the chart overlaid in the chart
            Dim ind As Integer
            Dim bar As ZedGraph.TextObj
            For ind = 0 To CP.GraphObjList.Count - 1
                If TypeOf (CP.GraphObjList(ind)) Is ZedGraph.TextObj Then
                    bar = CP.GraphObjList(ind)
                    ' Overlay objects are matched to items by position, so only the first
                    ' ItList.Count objects get an X value appended.
                    If ind < ItList.Count Then
                        Dim xp As String = ItList.Item(ind).GetValue(XIndex)
                        bar.Text += " "
                        bar.Text += xp ' names as X label
                    End If
                End If
            Next
            CP.XAxis.Scale.Align = ZedGraph.AlignP.Outside
            ' The axes are recalculated again so the new Min, Max and type take effect before the
            ' redraw.
            ZCh.AxisChange()
            ZCh.Invalidate()
        Catch ex As Exception

        End Try
    End Sub

End Class
