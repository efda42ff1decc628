' Supplies the TYPEFLUID01 report to the Crystal Reports caching layer through the ICachedReport
' contract. A caching host reads IsCacheable, ShareDBLogonInfo, CacheTimeOut and
' GetCustomizedCacheKey to decide how to cache, then calls CreateReport to get a fresh report
' instance. Every property returns a fixed value, and its setter ignores writes.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions),"report.bmp")>  _
Public Class CachedTYPEFLUID01
    Inherits Component
    Implements ICachedReport

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Always True, so the report is offered to the cache whatever a caller assigns.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(ByVal value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' Each call builds a new report object. Copying this component's Site attaches the report
        ' to the same container.
        Dim rpt As TYPEFLUID01 = New TYPEFLUID01
        rpt.Site = Me.Site
        return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Returning Nothing means no custom key is supplied for any request.
        Dim key As String = nothing
        return key
    End Function
End Class
