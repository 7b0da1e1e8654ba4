' Exposes the crprintbillMRP report to Crystal's report cache through ICachedReport. CreateReport
' builds a new report on each call, and the property getters return fixed values whose setters
' discard their input.
Imports System 
Imports System.ComponentModel 
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Drawing
<ToolboxBitmapAttribute(GetType(ExportOptions), "report.bmp")> _
Public Class CachedcrprintbillMRP
    Inherits Component
    Implements ICachedReport
#Region " Properties "
    ''' <summary>
    ''' The setter ignores its value, so this always reports True.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return False
        End Get
        Set(ByVal Value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so the timeout is always the shared default constant.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal Value As TimeSpan)
        End Set
    End Property
#End Region
#Region " Methods "
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim report As crprintbillMRP = New crprintbillMRP

        ' The new report shares this component's Site, which is Nothing when the component is not
        ' sited.
        report.Site = Site

        Return report
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' No customized key is supplied for any request; the result is always Nothing.
        Dim key As String = Nothing
        Return key
    End Function
#End Region

End Class
