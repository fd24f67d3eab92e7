' Holds the settings for one report request and can be passed as event data: a date range, an
' archive ID, a report option type, an optional result cap and optional date grouping. All three
' constructors set the dates, archive and option type. The longer ones also set MaxReturn and then
' the grouping pair. Anything a shorter constructor skips keeps its type default. All properties
' are plain get/set wrappers with no validation, so callers can change any value after
' construction.
Imports Dramelio.Common
Imports Dramelio.Data
Imports Dramelio.API
Imports Dramelio.Tools
Imports System.Windows.Forms


Imports Dramelio.POS
Imports Dramelio.POS.Reseources

''' <summary>
''' Deriving from EventArgs lets an instance be the second argument of a standard event handler.
''' </summary>
Public Class ReportParameters
    Inherits EventArgs

    Private m_StartDate As Date
    Private m_EndDate As Date
    Private m_ArchvieID As Integer
    Private m_IsDateGrouped As Boolean
    Private m_OptionType As ReporterOptions.OptionType
    Private m_DateGroupType As Reminders.DateFrequentlyType
    Private m_MaxReturn As Integer
    ''' <summary>
    ''' MaxReturn stays 0, IsDateGrouped stays False and DateGroupType stays at the enum's zero
    ''' value.
    ''' </summary>
    Sub New(ByVal FromDate As Date, ByVal Todate As Date, ByVal ArchiveID As Integer, ByVal options As ReporterOptions.OptionType)
        StartDate = FromDate
        EndDate = Todate
        Me.ArchiveID = ArchiveID
        Me.m_OptionType = options
    End Sub

    ''' <summary>
    ''' Grouping is left off, so DateGroupType keeps its default and IsDateGrouped is False.
    ''' </summary>
    Sub New(ByVal FromDate As Date, ByVal Todate As Date, ByVal ArchiveID As Integer, ByVal options As ReporterOptions.OptionType, MAxReturn As Integer)
        StartDate = FromDate
        EndDate = Todate
        Me.ArchiveID = ArchiveID
        Me.m_OptionType = options
        Me.m_MaxReturn = MAxReturn
    End Sub

    ''' <summary>
    ''' This is the only constructor that sets date grouping, and both grouping values are set
    ''' together.
    ''' </summary>
    Sub New(ByVal FromDate As Date, ByVal Todate As Date, ByVal ArchiveID As Integer, ByVal options As ReporterOptions.OptionType, MAxReturn As Integer, IsDateGrouped As Boolean, DateGroupType As Dramelio.Reminders.DateFrequentlyType)
        StartDate = FromDate
        EndDate = Todate
        Me.ArchiveID = ArchiveID
        Me.m_OptionType = options
        Me.m_MaxReturn = MAxReturn
        Me.m_IsDateGrouped = IsDateGrouped
        Me.m_DateGroupType = DateGroupType
    End Sub

    Public Property MaxReturn() As Integer
        Get
            Return m_MaxReturn
        End Get
        Set(ByVal value As Integer)
            m_MaxReturn = value
        End Set
    End Property

    Public Property IsDateGrouped() As Boolean
        Get
            Return m_IsDateGrouped
        End Get
        Set(ByVal value As Boolean)
            m_IsDateGrouped = value
        End Set
    End Property

    Public Property DateGroupType() As Reminders.DateFrequentlyType
        Get
            Return m_DateGroupType
        End Get
        Set(ByVal value As Reminders.DateFrequentlyType)
            m_DateGroupType = value
        End Set
    End Property

    ''' <summary>
    ''' StartDate and EndDate are stored as given, with no ordering check, so a start later than the
    ''' end is kept unchanged.
    ''' </summary>
    Public Property StartDate() As Date
        Get
            Return m_StartDate
        End Get
        Set(ByVal value As Date)
            m_StartDate = value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return m_EndDate
        End Get
        Set(ByVal value As Date)
            m_EndDate = value

        End Set
    End Property

    Public Property ArchiveID() As Integer
        Get
            Return m_ArchvieID

        End Get
        Set(ByVal value As Integer)
            m_ArchvieID = value

        End Set
    End Property

    ''' <summary>
    ''' Constructors write m_OptionType directly, so this property's setter runs only on later
    ''' assignments.
    ''' </summary>
    Public Property Type() As ReporterOptions.OptionType
        Get
            Return m_OptionType
        End Get
        Set(ByVal value As ReporterOptions.OptionType)
            m_OptionType = value

        End Set
    End Property

End Class
