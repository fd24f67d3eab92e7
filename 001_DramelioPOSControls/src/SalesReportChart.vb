' Builds a sales-and-expense bar chart on a ZedGraph control from two SQL aggregates.
' GenerateReport must run before CreateChart: it reads FromDate, ToDate and GroupType, runs the
' sales query that GetSQL assembles from the three date-fragment helpers, then runs a monthly
' expense query, and refills SalesList and ExpenseList. CreateChart reads those two lists, places
' one bar per row at its date on a date axis, and overlays the expenses as a line. It then appends
' a date to each value label by matching label order to list order. CreateChartTest draws random
' sample bars and uses none of the report state.
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.Data.Tools
Imports Dramelio.POS.UI
Imports Dramelio.POS.UI.Forms
Imports Dramelio.Templates
Imports ZedGraph
Imports System.Data.SqlClient
Imports Dramelio.POS
Imports Dramelio.Reminders
Public Class SalesReportChart
    Private m_List1 As New ItemObjects
    Private m_List2 As New ItemObjects
    Private m_SalesList As New ItemObjects
    ''' <summary>
    ''' Report range; when FromDate equals ToDate or holds the default Date value, both queries run
    ''' with no date filter.
    ''' </summary>
    Public FromDate As Date
    Public ToDate As Date
    ''' <summary>
    ''' Picks the date bucket for the sales query and the label format in CreateChart; expenses are
    ''' grouped by month whatever this holds.
    ''' </summary>
    Public GroupType As DateFrequentlyType = DateFrequentlyType.Weekly


    Private m_ExpenseList As New ItemObjects
    Public Sub New()


    End Sub
    ''' <summary>
    ''' Returns the current collection; GenerateReport swaps in a new one, so a reference taken
    ''' earlier keeps the old rows.
    ''' </summary>
    Public ReadOnly Property SalesList() As ItemObjects
        Get
            Return m_SalesList
        End Get
    End Property
    Public ReadOnly Property ExpenseList() As ItemObjects
        Get
            Return m_ExpenseList
        End Get
    End Property
    ''' <summary>
    ''' Both lists are replaced with empty ones before either query runs, so an exception from
    ''' either query leaves empty or partial lists, never the previous results.
    ''' </summary>
    Public Sub GenerateReport()
        Dim Sql As String = GetSQL()
        Dim prms(), prms1() As SqlParameter
        Dim crit1 As String
        Dim sSql As String
        prms = Nothing
        prms1 = Nothing
        ' Example: FromDate = ToDate = 5 Mar gives False, so prms and prms1 stay Nothing and
        ' neither SQL string contains @StartDate or @EndDate.
        Dim hasDates As Boolean = FromDate <> ToDate And FromDate <> #12:00:00 AM# And FromDate <> #12:00:00 AM#
        If hasDates Then
            ReDim prms(1)
            prms(0) = New SqlParameter("StartDate", FromDate)
            prms(1) = New SqlParameter("EndDate", ToDate)

            ReDim prms1(1)
            prms1(0) = New SqlParameter("StartDate", FromDate)
            prms1(1) = New SqlParameter("EndDate", ToDate)
        End If

        Dim iRe As IDataReader
        Dim oRec As ItemObject
        m_ExpenseList = New ItemObjects
        m_SalesList = New ItemObjects
        iRe = DbTools.ExecuteReader(Sql, prms, Services.GetConnectionString)
        Try
            While iRe.Read
                ' Column order matters: the sales query yields Sales, the bucket key and OrdDate,
                ' and these three values are passed by position to ItemObject; CreateChart later
                ' converts theValue3 to a date.
                oRec = New ItemObject("", iRe.GetValue(0), iRe.GetValue(1), iRe.GetValue(2), 0)
                SalesList.Add(oRec)
            End While
        Finally
            If Not iRe Is Nothing Then
                iRe.Dispose()
            End If
        End Try
        crit1 = " where " _
                         & " (Txns.DocumentType = " & GADocumentType.CreditMemo _
                         & "  or Txns.DocumentType=" & GADocumentType.Invoice _
                         & "  or CheckID Is Not Null) And credit > 0    "

        ' The inner query names its text bucket ExpDate and the outer one adds a second ExpDate
        ' cast to DateTime, so the reader columns are ExpValue, the text key and the DateTime, the
        ' same layout as the sales rows.
        Sql = "select * , Cast (ExpDate as DateTime) ExpDate from ("
        ' CONVERT style 112 gives yyyymmdd; SubString from 0 with length 7 keeps the first six
        ' characters, and '02' is appended. Example: 15 Mar 2024 gives 20240315, then 202403, then
        ' 20240302, so every credit in a month lands on that month's second day.
        Sql &= " select sum(Credit) ExpValue, SubString( CONVERT(char(8), Arcs.BusinessDate, 112) ,0,7)+'02'  ExpDate  from Txns Inner Join TxnEntries On  TxnEntries.EntryID = Txns.EntryID"
        Sql &= " Inner   Join Archives Arcs On Arcs.ArchiveID = TxnEntries.ArchiveID  "
        Sql &= " and Arcs." & SQLS.Sqls.OnlyCompanyConstraint.Trim
        Sql &= "  where" _
                         & "(Txns.DocumentType = " & GADocumentType.CreditMemo _
                         & "  or Txns.DocumentType=" & GADocumentType.Invoice _
                         & "  or CheckID Is Not Null) And credit > 0" _
                         & If(hasDates, "  And Arcs.BusinessDate Between @StartDate and @EndDate  ", "  ")

        ' The group key repeats the whole bucket expression because SQL Server does not accept a
        ' select-list alias in GROUP BY.
        Sql &= " Group By  SubString( CONVERT(char(8), Arcs.BusinessDate, 112) ,0,7)+'02'  ) d"


        sSql = "select sum(Credit) from Txns Inner Join TxnEntries On  TxnEntries.EntryID = Txns.EntryID "
        sSql &= " Inner   Join Archives Arcs On Arcs.ArchiveID = TxnEntries.ArchiveID  And Arcs.BusinessDate Between @StartDate and @EndDate "
        sSql &= " and Arcs." & SQLS.Sqls.OnlyCompanyConstraint.Trim
        sSql &= crit1

        iRe = DbTools.ExecuteReader(Sql, prms1, Services.GetConnectionString)
        Try
            While iRe.Read
                oRec = New ItemObject("", iRe.GetValue(0), iRe.GetValue(1), iRe.GetValue(2), 0)
                ExpenseList.Add(oRec)
            End While
        Finally
            If Not iRe Is Nothing Then
                iRe.Dispose()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Returns the GROUP BY columns for GroupType; each case has to group by the same date parts
    ''' that GetDateSQL combines into Yr, or Yr would be an ungrouped column.
    ''' </summary>
    Private Function GetGroupByDateSQL() As String
        Dim dateColumn As String = "OpenDate"
        Select Case GroupType
            Case DateFrequentlyType.Daily
                Return "  Day( OpenDate),Month(OpenDate)" _
                & "   ,Year(OpenDate) "

            Case DateFrequentlyType.Weekly
                ' With DATEFIRST 7, datepart(dw) runs from 1 for Sunday to 7 for Saturday, and -dw
                ' % 7 moves the date back that many days, except for Saturday, which stays put. A
                ' Wednesday (dw 4) goes back 4 days to the previous Saturday, so each week is
                ' keyed by its opening Saturday.
                Return " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw,  " & dateColumn & ")) % 7 , " & dateColumn & "))   "
            Case DateFrequentlyType.Monthly
                Return " Month(OpenDate)" _
               & "   ,Year(OpenDate)     "
            Case DateFrequentlyType.Yearly
                Return "  Year(" & dateColumn & ") "
            Case Else
                Return "Month(OpenDate) Mo" _
                          & " ,Year(OpenDate)  Yr"
        End Select
    End Function


    ''' <summary>
    ''' Returns the bucket key selected as Yr. The daily and monthly keys are yyyymmdd text with
    ''' month and day padded to two digits: for March 2024 the monthly key is '2024' + '03' + '01' =
    ''' '20240301'.
    ''' </summary>
    Private Function GetDateSQL() As String
        Dim dateColumn As String = "OpenDate"
        Select Case GroupType
            Case DateFrequentlyType.Daily
                Return " Cast(Year(OpenDate)as varchar)  +RIGHT(REPLICATE('0',1)+CONVERT(VARCHAR,Month(OpenDate)),2)  + " _
                & "+RIGHT(REPLICATE('0',1)+CONVERT(VARCHAR,Day(OpenDate)),2) Yr"

            Case DateFrequentlyType.Weekly
                Return " Dbo.DateOnly(DateAdd(day, ( -1 * datepart(dw,  " & dateColumn & ")) % 7 , " & dateColumn & ")) yr  "
            Case DateFrequentlyType.Monthly
                Return " Cast(Year(OpenDate)as varchar)  +RIGHT(REPLICATE('0',1)+CONVERT(VARCHAR,Month(OpenDate)),2)  + " _
               & "'01' Yr  "
            Case DateFrequentlyType.Yearly
                Return " Year(" & dateColumn & ") yr "
            Case Else
                Return "Cast(Year(OpenDate)as varchar)  +RIGHT(REPLICATE('0',1)+CONVERT(VARCHAR,Month(OpenDate)),2)  + " _
                                  & "'01' Yr  "
        End Select
    End Function
    ''' <summary>
    ''' Turns the Yr key into the OrdDate DateTime; yyyymmdd text and the weekly date cast directly.
    ''' </summary>
    Private Function GetCastDateSQL() As String
        Dim dateColumn As String = "OpenDate"
        Select Case GroupType
            Case DateFrequentlyType.Daily, DateFrequentlyType.Weekly, DateFrequentlyType.Monthly
                Return "  Cast( yr     as Datetime)  "
            Case DateFrequentlyType.Yearly
                ' A bare year is not a date, so '0601' is appended: 2024 becomes '20240601', which
                ' puts each yearly bar at mid-year on the date axis.
                Return "  Cast((Cast(yr as varchar) +'0601'  )as dateTime) "
            Case Else
                Return "  Cast( yr     as Datetime)  "
        End Select
    End Function
    ''' <summary>
    ''' Builds the sales query: an inner sum of Value per date bucket over CasesExpenses joined to
    ''' Cases, limited to ItemType 13 and, when hasDates holds, to OpenDate within the range. An
    ''' outer select wraps it and adds OrdDate.
    ''' </summary>
    Private Function GetSQL() As String
        Dim Sql As String
        Dim hasDates As Boolean = FromDate <> ToDate And FromDate <> #12:00:00 AM# And FromDate <> #12:00:00 AM#
        Dim whereCritSql As String
        If hasDates Then
            whereCritSql = " Where (AddDate Between @StartDate And @EndDate  ) And ItemStatus=" & CInt(ItemStatus.Active)

        Else
            whereCritSql = " Where " _
           & " ItemStatus=" & CInt(ItemStatus.Active)
        End If

        ' All three branches produce identical text; the bucket differences come only from the
        ' helper functions, which read GroupType themselves.
        Select Case GroupType

            Case DateFrequentlyType.Monthly

                ' ' 1=1 ' keeps the WHERE clause valid after its trailing 'and' when there is no
                ' date range.
                Sql = " Select * , " _
           & GetCastDateSQL() & "  OrdDate " _
           & " from ( Select Sum(Value)  Sales  ," _
           & GetDateSQL() _
           & " from CasesExpenses CE" _
           & " Inner Join Cases Cas On Cas.ID = CE.CaseID  " _
           & SQLS.Sqls.GetOIDRule("Cas.ID") _
           & " where ItemType =13 and" _
           & If(hasDates, " OpenDate Between @StartDate And @EndDate  ", " 1=1 ") _
           & " Group By " _
           & GetGroupByDateSQL() & " ) dtTable "
            Case DateFrequentlyType.Weekly

                Sql = " Select * , " _
                          & GetCastDateSQL() & "  OrdDate " _
                          & " from ( Select Sum(Value)  Sales  ," _
                          & GetDateSQL() _
                          & " from CasesExpenses CE" _
                          & " Inner Join Cases Cas On Cas.ID = CE.CaseID  " _
                          & SQLS.Sqls.GetOIDRule("Cas.ID") _
                          & "  where ItemType =13 and" _
                          & If(hasDates, " OpenDate Between @StartDate And @EndDate  ", " 1=1 ") _
                          & " Group By " _
                          & GetGroupByDateSQL() & " ) dtTable "
            Case Else


                Sql = " Select * , " _
                                 & GetCastDateSQL() & "  OrdDate " _
                                 & " from ( Select Sum(Value)  Sales  ," _
                                 & GetDateSQL() _
                                 & " from CasesExpenses CE" _
                                 & " Inner Join Cases Cas On Cas.ID = CE.CaseID  " _
                                 & SQLS.Sqls.GetOIDRule("Cas.ID") _
                                 & " where ItemType =13 and" _
                                 & If(hasDates, " OpenDate Between @StartDate And @EndDate  ", " 1=1 ") _
                                 & " Group By " _
                                 & GetGroupByDateSQL() & " ) dtTable "
        End Select

        Return Sql
    End Function


    ''' <summary>
    ''' Draws a demonstration chart of three random series of six bars each, with values from 0 to
    ''' 1000, independent of the report lists and date settings.
    ''' </summary>
    Public Sub CreateChartTest(ByVal Zgc As ZedGraphControl)
        Dim _zPane As GraphPane = Zgc.GraphPane

        _zPane.Title.Text = "Vertical Bars with Value Labels Above Each Bar"
        _zPane.XAxis.Title.Text = "Position Number"
        _zPane.YAxis.Title.Text = "Some Random Thing"

        ' The Curve data
        Dim list1 As New PointPairList()
        Dim list2 As New PointPairList()
        Dim list3 As New PointPairList()

        ' Sample data that is suitable for a bar chart
        Dim rand As New System.Random()
        For i As Integer = 0 To 5
            Dim x As Double = i
            Dim y1 As Double = rand.NextDouble() * 1000
            Dim y2 As Double = rand.NextDouble() * 1000
            Dim y3 As Double = rand.NextDouble() * 1000

            ' Add the id and random y value to the list
            list1.Add(x, y1)
            list2.Add(x, y2)
            list3.Add(x, y3)
        Next

        ' Add some bar graph data
        Dim bar As BarItem = _zPane.AddBar("curve 1", list1, Color.Blue)

        Dim bar1 As BarItem = _zPane.AddBar("curve 2", list2, Color.Red)

        Dim bar2 As BarItem = _zPane.AddBar("curve 3", list3, Color.Green)
        ' Set the Chart background to a gradient of white and light yellow
        _zPane.Chart.Fill = New Fill(Color.White, Color.FromArgb(255, 255, 166), 45.0F)

        ' Calculate the axis ranges
        Zgc.AxisChange()

        ' Increase the Y max so that the labels all fit inside the pane
        Dim scale As Scale = _zPane.YAxis.Scale
        ' Max is raised by one MajorStep after AxisChange has computed the scale, leaving headroom
        ' so the labels above the tallest bars fit.
        scale.Max = scale.Max + _zPane.YAxis.Scale.MajorStep

        ' Add the Labels

        BarItem.CreateBarLabels(_zPane, False, "f0")


    End Sub

    ''' <summary>
    ''' Rebuilds the chart from SalesList and ExpenseList, so GenerateReport must have filled them
    ''' first; any exception is shown in a message box and the chart stays as far as it got.
    ''' </summary>
    Public Sub CreateChart(ByRef ZCh As ZedGraphControl)
        Dim irs As ItemObject
        Try

            Dim _zPane As GraphPane = ZCh.GraphPane
            ' Clearing the curves lets the method run again after a new GenerateReport without
            ' stacking the old bars.
            _zPane.CurveList.Clear()
            ZCh.AxisChange()
            ZCh.Dock = DockStyle.Fill
            _zPane.Title.Text = "Sales And Expense Chart"
            _zPane.XAxis.Title.Text = "Dates"
            _zPane.YAxis.Title.Text = "t"
            Dim titlefont As New FontSpec("arial", 9, Color.Black, True, False, False)
            Dim scaleFont As New FontSpec("arial", 8, Color.Black, False, False, False)
            titlefont.Border.IsVisible = False
            scaleFont.Border.IsVisible = False
            _zPane.YAxis.IsVisible = True
            _zPane.YAxis.Title.IsVisible = False
            _zPane.XAxis.Title.IsVisible = False
            _zPane.YAxis.Title.FontSpec = titlefont
            _zPane.XAxis.Title.FontSpec = titlefont


            _zPane.XAxis.Scale.FontSpec = scaleFont
            _zPane.YAxis.Scale.FontSpec = scaleFont
            ' Generate Items
            Dim lst1 As New PointPairList()
            Dim lst2 As New PointPairList()
            Dim cnt As Integer = 0
            ' maxDate and minDate are Integers, so each XDate day number assigned to them is
            ' rounded to a whole day; a minDate of 0 means no value has been seen yet.
            Dim maxDate As Integer = 0
            Dim minDate As Integer = 0
            Dim dateField As Double
            For Each irs In SalesList
                cnt += 1
                Dim _date As Date = CDate(irs.theValue3)
                Dim xd As New XDate(_date.Year, _date.Month, _date.Day)
                dateField = xd
                If maxDate < dateField Then
                    maxDate = dateField
                End If
                If minDate > dateField Or minDate = 0 Then
                    minDate = dateField
                End If
                ' The XDate day number is the X position and theValue is the bar height.
                lst1.Add(dateField, irs.theValue)
            Next
            For Each irs In ExpenseList
                cnt += 1
                Dim _date As Date = CDate(irs.theValue3)
                Dim xd As New XDate(_date.Year, _date.Month, _date.Day)
                dateField = xd
                If maxDate < dateField Then
                    maxDate = dateField
                End If
                If minDate > dateField Or minDate = 0 Then
                    minDate = dateField
                End If
                lst2.Add(dateField, irs.theValue)
            Next

            Dim bar As BarItem = _zPane.AddBar("Sales", lst1, Color.Blue)
            Dim bar2 As BarItem = _zPane.AddBar("Expenses", lst2, Color.Red)

            ' The expense series is also drawn as a red line with circle markers over its bars;
            ' hiding its label keeps it out of the legend.
            Dim ln As LineItem = _zPane.AddCurve("exp", lst2, Color.Red, SymbolType.Circle)
            ln.Label.IsVisible = False


            _zPane.Chart.Fill = New Fill(Color.White, Color.FromArgb(255, 255, 166), 45.0F)

            _zPane.XAxis.Type = AxisType.Date
            ' Pads the range by 0.1%: a Max day number of 45000 becomes 45045, and a Min of 45000
            ' becomes 44955 below, leaving room at both ends.
            maxDate = maxDate + (maxDate * 0.1 / 100)
            _zPane.XAxis.Scale.Max = maxDate

            ' With empty lists, both limits stay at 0 because the Min pad is skipped and the Max
            ' pad adds nothing.
            If (minDate > 0) Then
                minDate = minDate - (minDate * 0.1 / 100)
            End If
            _zPane.XAxis.Scale.Min = minDate
            ' Bars rise vertically from the X axis at their date positions.
            _zPane.BarSettings.Base = BarBase.X
            ' Add the Label
            BarItem.CreateBarLabels(_zPane, False, "f0", "Arial", 8, Color.Black, True, False, False)
            Dim i As Integer
            Dim sTxt As TextObj
            Dim dObj As Date
            ' Assumes CreateBarLabels appended one TextObj per bar in curve order, sales first and
            ' then expenses. The i-th object is paired with the i-th item of that combined order,
            ' and objects past both lists are skipped.
            For i = 0 To _zPane.GraphObjList.Count - 1 Step 1
                If TypeOf _zPane.GraphObjList(i) Is TextObj Then
                    sTxt = DirectCast(_zPane.GraphObjList(i), TextObj)

                    If i < Me.SalesList.Count Then

                        dObj = Me.SalesList(i).theValue3
                        ' Only sales labels get a separating space before the date; the date is
                        ' appended to expense labels with no space.
                        sTxt.Text = sTxt.Text & " "
                    ElseIf i < Me.SalesList.Count + Me.ExpenseList.Count Then

                        dObj = Me.ExpenseList(i - Me.SalesList.Count).theValue3
                    Else
                        GoTo NxtItem
                    End If
                    ' Example: a monthly sales label '1250' becomes '1250 Mar ', and a weekly one
                    ' becomes '1250 03/02'.
                    Select Case GroupType

                        Case DateFrequentlyType.Daily
                            sTxt.Text = sTxt.Text & dObj.ToString("MM/dd/yy")
                        Case DateFrequentlyType.Monthly
                            sTxt.Text = sTxt.Text & dObj.ToString("MMM ")
                        Case DateFrequentlyType.Yearly
                            sTxt.Text = sTxt.Text & dObj.ToString("yyyy")
                        Case DateFrequentlyType.Weekly
                            sTxt.Text = sTxt.Text & dObj.ToString("MM/dd")

                    End Select
                End If
NxtItem:
            Next
            _zPane.XAxis.Scale.Align = ZedGraph.AlignP.Outside
            ZCh.AxisChange()
            ZCh.Invalidate()

        Catch ex As Exception
            GAMsgBox.ShowMsgbox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub


End Class
