' Provides a component that implements ICachedReport for the CrPurchaseAcc report. A caller reads
' its fixed caching settings, then calls CreateReport to get a new report document sited like this
' component.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports System
Imports System.Drawing.Design

<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedCrPurchaseAcc
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New()
    End Sub

    <Browsable(False)> _
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Always True; the setter discards any assigned value, so caching cannot be switched
            ' off here.
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Fixed at False; assignments are ignored.
            Return False
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    <Browsable(False)> _
    Public Overridable Property CacheTimeOut() As System.TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Returns the shared default whatever is assigned.
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As System.TimeSpan)
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport

        Dim rpt As CrPurchaseAcc = New CrPurchaseAcc

        ' Places the new report in this component's container; Site is Nothing when this component
        ' is unsited.
        rpt.Site = Me.Site

        Return rpt

    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        ' No customized key is built, whatever the request holds.
        Dim key As String = Nothing
        Return key

    End Function

End Class
