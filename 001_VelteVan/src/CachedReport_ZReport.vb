Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedReport_ZReport
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' The setter discards values, so this report is always cacheable.
            Return True
        End Get
        Set(ByVal value As Boolean)
            'does nothing


        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Logon info is never shared; assigned values are ignored.
            Return False
        End Get
        Set(ByVal value As Boolean)
            'does nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Fixed at the library default; assigned values are ignored.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As System.TimeSpan)
            'does nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        ' Each call builds a new report. Its layout is the embedded resource
        ' VelteVan.Report_ZReport.rpt, so that name must match the .rpt in the assembly.
        Dim report As New Report_ZReport

        ' Passes on this component's site, which is Nothing when the component is not sited.
        report.Site = Me.Site

        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey

        Dim key As String = Nothing

        'The following is the initial default key and should be modified by 
        'the user as appropriate.  For Most reports, it is recommended that
        ' you call the default version of this function: GetDefaultCacheKey()

        Return key

    End Function

End Class
