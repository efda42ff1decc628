' Binds an embedded Crystal Reports layout to a strongly typed report class and supplies a
' cacheable wrapper for it. MODEL01 fixes its resource names through properties whose setters
' discard every assigned value, and it exposes its first five layout sections by position.
' CachedMODEL01 implements ICachedReport, so a cache can build new MODEL01 instances on demand
' through CreateReport, using fixed caching settings.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel


Public Class MODEL01
    Inherits ReportClass

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The report engine loads the layout under this name. The setter ignores assignments, so the
    ''' name cannot be changed at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "MODEL01.rpt"
        End Get
        Set(value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Names the same report as ResourceName, qualified with the FuelModelCodeRpt prefix.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "FuelModelCodeRpt.MODEL01.rpt"
        End Get
        Set(value As String)
            ' Do nothing
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public ReadOnly Property Section1() As Section
        Get
            ' Section1 through Section5 map to indices 0 through 4 of the layout's section
            ' collection, so they depend on the section order stored in MODEL01.rpt.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
     Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedMODEL01
    Inherits Component
    Implements ICachedReport

    Public Sub New()
    End Sub

    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            Return True
        End Get
        Set(value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Reports from this wrapper do not share database logon details, and the empty setter
            ' keeps this value fixed.
            Return False
        End Get
        Set(value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set(value As TimeSpan)
            ' Do nothing
        End Set
    End Property

    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        ' Each call builds a new report instance and passes this component's Site on to it.
        Dim rpt As MODEL01 = New MODEL01()
        rpt.Site = Site
        Return rpt
    End Function

    Public Overridable Function GetCustomizedCacheKey(request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey

        ' Returns Nothing for every request, and the request argument is never read.
        Dim key As String = Nothing
        Return key
    End Function
End Class
