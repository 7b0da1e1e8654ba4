Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

''' <summary>
''' Component that lets a viewer cache instances of crprintbillRollTiny. All three settings are
''' fixed, and their setters ignore any value assigned.
''' </summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrprintbillRollTiny
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always False, so cached instances of this report do not share database logon info
            ' with each other.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Uses the library's default time-out. It cannot be set per instance.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        ' Builds a new report on every call. Nothing is reused here.
        Dim report As crprintbillRollTiny = New crprintbillRollTiny
        ' Copying Site places the report in the same container as this component, so both see the
        ' same design-time services.
        report.Site = Me.Site
        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' The request is never read, and Nothing is always returned.
        Dim key As String = Nothing

        'The following is the rule for CrystalReportViewer.
        '* If no key is returned, the Report Application Server will use
        ' the default caching logic. This is the same as CR for VS2005.
        '* If SelectionFormula is specified in ReportViewer, no cache
        ' is maintained on the RAS and the time-out is automatically
        ' set to 1 minute.

        Return key
    End Function


End Class
