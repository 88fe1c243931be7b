<ToolboxBitmap(GetType(CrystalDecisions.[Shared].ExportOptions), "report.bmp")> _
Public Class CachedReport_UnsoldItems
    Inherits System.ComponentModel.Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Always True. The setter discards its value.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
            ' This operation is not supported for strongly typed report component
            ' since it always returns true.
        End Set
    End Property

    ''' <summary>
    ''' Always False, and assigning to it has no effect.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
            ' This operation is not supported for strongly typed report component
            ' since caching of strongly typed report instance is not possible
        End Set
    End Property

    ''' <summary>
    ''' Each call builds a fresh report and gives it this component's Site, so it belongs to the
    ''' same container.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim reportDoc As Report_UnsoldItems
        reportDoc = New Report_UnsoldItems
        reportDoc.Site = Me.Site
        Return reportDoc
    End Function

    ''' <summary>
    ''' Nothing is returned for every request, so the key never depends on the request.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.[Shared].RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        ' No need to cache Strongly Typed Report
        Dim key As String
        key = Nothing
        Return key
    End Function

End Class
