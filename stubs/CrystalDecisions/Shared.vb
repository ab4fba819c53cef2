' Stand-in for the report engine's shared types: parameter fields, paper settings and report caching.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Shared

    Public Interface IParameterField
        ReadOnly Property Name As String
        ReadOnly Property Value As Object
    End Interface

    Public Enum PaperSize
        PaperLetter = 1
    End Enum

    Public Enum PaperOrientation
        Portrait = 1
    End Enum

    ''' <summary>
    ''' ExportOptions has no members here, unlike Crystal Reports, where it holds the export format
    ''' and destination.
    ''' </summary>
    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace

Namespace CrystalDecisions.ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromHours(2)
    End Class

End Namespace
