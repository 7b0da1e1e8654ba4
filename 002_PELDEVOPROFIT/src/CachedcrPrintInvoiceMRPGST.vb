Imports System.ComponentModel

<Global.System.Drawing.ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedcrPrintInvoiceMRPGST
    Inherits Component
    Implements CrystalDecisions.ReportSource.ICachedReport

#Region " Constructors "

    Public Sub New()
        MyBase.New()
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    ''' The setter ignores its value, so the report is always offered to the cache.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always False and the setter ignores its value, so cached copies never share database logon
    ''' info.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal value As Boolean)
            'do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always the library's default timeout; setting it has no effect.
    ''' </summary>
    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CrystalDecisions.ReportSource.CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            'do nothing
        End Set
    End Property

#End Region

#Region " Methods "

    ''' <summary>
    ''' Builds a fresh invoice report on every call; the caching engine decides when to reuse one.
    ''' </summary>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As New PELDEVO_PROFIT.crPrintInvoiceMRPGST
        ' Hand this component's site to the new report so it runs in the same container context as
        ' the wrapper.
        rpt.Site = Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String
        key = Nothing
        '
        ' The following is the code used by Crystal Decisions Web Components Caching Engine to compute the Cache Key 
        ' if you want to vary your cache by the parameter fields, sorting options, etc. you can add the code here and 
        ' return a string that uniquely identifies this report with all the customizations the user has done. One example
        ' of such a string can be a concatenation of all the Parameter fields.
        '
        ' If you return 'Nothing' the Caching engine uses its default mechanism to compute 
        '
        ' return the Key used to identify this report in the cache
        Return key
    End Function

#End Region

End Class
