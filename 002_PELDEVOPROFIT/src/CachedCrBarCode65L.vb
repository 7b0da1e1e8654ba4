Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System

''' <summary>
''' Builds CrBarCode65L reports for the report cache. Every setter below ignores its value, so these
''' settings stay fixed.
''' </summary>
<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedCrBarCode65L
    Inherits System.ComponentModel.Component
    Implements ICachedReport
    
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always cacheable, so a request may be served from a report already built.
            Return True
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'Do Nothing
        End Set
    End Property
    
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Fixed at the library default timeout; assigning another value has no effect.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do Nothing
        End Set
    End Property
    
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As CrBarCode65L = new CrBarCode65L()
        ' The new report takes this component's site, so both sit in the same container.
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        'The key is default as null, and the ReportSource will use the
        'ReportClientDocument.ReportSourceIdentifier as the report key in 
        'this case. Return a non-null value if you want to return a key
        'based on the report parameters or other information in the 
        'RequestContext class check the data returned from the request
        'object.
        Return key
    End Function
End Class
