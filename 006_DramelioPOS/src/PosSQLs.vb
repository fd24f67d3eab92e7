' Holds report SQL text and admin report helpers. RptGetIt picks a query string by report type.
' AdminReporter fetches two stored admin report definitions on first use and runs them with a case
' status parameter, turning each result row into a name and value ItemObject. The detail report
' reruns once per table type and fills further value slots on the objects whose names match.
' EmpComReportItem is a value type for one employee commission row.
Imports System.Data.SqlClient
Imports Dramelio.Templates

Public Class PosSQLs
    Inherits Dramelio.Common.SQLS.Sqls

    ''' <summary>
    ''' Default and any type not listed return an empty string; the payment query joins cases, their
    ''' payments and payment options, keeping only payments whose status is Active.
    ''' </summary>
    Public Shared Function RptGetIt(ByVal type As RptSQlT) As String
        Dim s As String
        Select Case type
            Case RptSQlT.Default
                s = ""
            Case RptSQlT.PaymentTypeReport
                s = "SELECT   Sum(CasePayments.Amount) Amount ,CasePayments.PaymentOptionID ,pmtopt.PaymentType FROM CurrentCases " & _
                    "INNER JOIN CasePayments ON CurrentCases.ID = CasePayments.CaseID " & _
                    " INNER JOIN dbo.PaymentOptions PMTOPT ON dbo.CasePayments.PaymentOptionID = PMTOPT.PaymentOptionID and casepayments.Status=" & Dramelio.Common.ObjectStatus.Active



        End Select
        Return s
    End Function


End Class
Namespace Reporting
Public Class AdminReporter

    ''' <summary>
    ''' Fetched on the first access and then reused for the life of this reporter; DetailReport
    ''' works the same way.
    ''' </summary>
    Private ReadOnly Property QuickReport() As Reports.Report
        Get
            If m_QuickReport Is Nothing Then
                m_QuickReport = Reports.ReportCollection.GetReport(100, Reports.CustomReportGroupType.admn)
            End If
            Return m_QuickReport
        End Get
    End Property
    Private ReadOnly Property DetailReport() As Reports.Report
        Get
            If m_DetailReport Is Nothing Then
                m_DetailReport = Reports.ReportCollection.GetReport(101, Reports.CustomReportGroupType.admn)
            End If
            Return m_DetailReport
        End Get
    End Property
    Private m_QuickReport As Reports.Report
    Private m_DetailReport As Reports.Report

    ''' <summary>
    ''' Column 0 becomes the name and column 1 the numeric value, with DBNull read as 0.
    ''' </summary>
    Public Function GetQuickReport(ByVal type As Order.CaseStatus) As Templates.ItemObjects
        Dim dt As DataTable
        Dim objs As New ItemObjects()
        Dim pms As New ArrayList
        pms.Add(New SqlClient.SqlParameter("CsStatus", type))
        dt = QuickReport.Search(pms)
        For Each DRio As DataRow In dt.Rows
            objs.Add(New ItemObject(DRio(0).ToString, Val(IIf(IsDBNull(DRio(1)), 0, DRio(1)))))
        Next
        Return objs

    End Function

    ''' <summary>
    ''' Starts from the same quick report rows, then runs the detail report once per table type.
    ''' Each matching row's value goes into slot i + 1 of the object with the same name, so slot 1
    ''' belongs to the first table type.
    ''' </summary>
    Public Function GetDetailReport(ByVal type As Order.CaseStatus) As Templates.ItemObjects
        Dim dt As DataTable
        Dim trns() As TableType = POSReporter.GetReportTableTypes
        Dim objs As New ItemObjects()
        Dim pms As New ArrayList
        pms.Add(New SqlClient.SqlParameter("CsStatus", type))
        dt = QuickReport.Search(pms)
        For Each DRio As DataRow In dt.Rows
            objs.Add(New ItemObject(DRio(0).ToString, Val(IIf(IsDBNull(DRio(1)), 0, DRio(1)))))
        Next
        ' Each detail search sends the status together with a table type parameter, which starts
        ' at 0.
        pms.Add(New SqlClient.SqlParameter("TbType", 0))
        For i As Integer = 0 To trns.Length - 1
            CType(pms.Item(2), SqlClient.SqlParameter).Value = trns(i)
            dt = DetailReport.Search(pms)
            For Each DRio As DataRow In dt.Rows
                For Each otjm As ItemObject In objs
                    ' Detail rows whose name matches no quick report object are dropped.
                    If otjm.theName = DRio(0) Then
                        otjm.SetItemValue(DRio(1), i + 1)


                    End If
                Next

            Next

        Next


        Return objs
    End Function



End Class
''' <summary>
''' One commission entry: employee, amount, date and a case number, which is exposed as CheckNum.
''' </summary>
Public Structure EmpComReportItem
    Public m_ComDate As Date
    Public m_CaseID As Integer
    Public m_Description As String
    Public m_EmployeeName As String
    Public m_ComValue As Decimal
    Private m_EmployeeID As Integer
    Public Property EmployeeName() As String
        Get
            Return m_EmployeeName
        End Get

        Set(ByVal Value As String)
            m_EmployeeName = Value
        End Set
    End Property

    Public Property ComValue() As Decimal
        Get
            Return m_ComValue
        End Get

        Set(ByVal Value As Decimal)
            m_ComValue = Value
        End Set
    End Property

    Public Property ComDate() As Date
        Get
            Return m_ComDate
        End Get

        Set(ByVal Value As Date)
            m_ComDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the m_CaseID field.
    ''' </summary>
    Public Property CheckNum() As Integer
        Get
            Return m_CaseID
        End Get

        Set(ByVal Value As Integer)
            m_CaseID = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get

        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from property grids and other designers that honour Browsable.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property EmployeeID() As Integer
        Get
            Return m_EmployeeID
        End Get
        Set(ByVal Value As Integer)
            m_EmployeeID = Value
        End Set
    End Property

    ''' <summary>
    ''' The employee ID is left at 0.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal com As Decimal, ByVal ComDate As Date, ByVal CaseID As Integer)
        EmployeeName = name
        ComValue = com
        Me.ComDate = ComDate
        CheckNum = CaseID

    End Sub
    ''' <summary>
    ''' The date stays at its default, and the case number and employee ID stay at 0.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal com As Decimal)
        EmployeeName = name
        ComValue = com

    End Sub
End Structure
End Namespace
