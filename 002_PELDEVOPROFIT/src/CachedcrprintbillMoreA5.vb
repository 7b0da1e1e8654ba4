' Supplies the crprintbillMoreA5 bill report to Crystal Reports' caching layer through the
' ICachedReport interface, with fixed settings: caching is always on, database logon info is not
' shared, and the timeout is the library's default. Every setter ignores its value. CreateReport
' builds a fresh report each time it is called, and the custom cache key is always Nothing.
Imports System.ComponentModel

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrprintbillMoreA5
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

    ''' <summary>
    ''' Reports True on every read, so the caching layer always treats this report as cacheable.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean _
                Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean _
                Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            ' do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan _
                Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hands the new report this component's Site, so a report created from a designer-hosted
    ''' component is sited in the same container.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument _
                Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New crprintbillMoreA5
        rpt.Site = Me.Site
        Return rpt
    End Function

    ''' <summary>
    ''' Builds no key from the request and returns Nothing, so every request is treated alike here.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String _
                Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing

        Return key
    End Function

End Class
