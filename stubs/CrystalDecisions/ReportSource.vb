' Stand-in for CrystalDecisions.ReportSource and CrystalDecisions.Shared (Crystal Reports is not to be had here).
Namespace ReportSource

    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As TimeSpan
        Function CreateReport() As CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As [Shared].RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As TimeSpan = TimeSpan.FromMinutes(5)
    End Class

End Namespace

Namespace [Shared]

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

End Namespace
