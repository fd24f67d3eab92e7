' Declares the read-only data a POS archive exposes for a business date: orders, per-employee and
' general summaries, and totals, on top of the base archive contract.
Imports Dramelio.POS.Tables
Imports Dramelio.Templates

Namespace Financial
Public Interface IPOSArchive
    Inherits Dramelio.Interfaces.IArchive

#Region "Properties"
    ReadOnly Property Cases() As List(Of POSOrder)
    ReadOnly Property EmployeesSummery() As List(Of ItemObject)
    ReadOnly Property Summeries() As List(Of ArchiveSummery)
    ReadOnly Property Totals() As List(Of ItemObject)
    ''' <summary>
    ''' The only settable member; the read-only lists describe the archive for this date.
    ''' </summary>
    Property BusinessDate() As Date

#End Region


End Interface
End Namespace
