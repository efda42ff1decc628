' Wraps a second embedded Crystal Reports layout, VENDOR02.rpt, as a typed report class, and adds
' a cacheable component that creates it on demand. The layout is found through fixed short and
' namespace-qualified resource names. Eight sections are exposed by index, in the order the report
' definition stores them, and no parameter field accessor is declared. The cached component
' returns a new report for each request, passes on its Site, and reports fixed caching settings
' whose setters do nothing.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Public Class VENDOR02
    Inherits ReportClass
    
    ''' <summary>
    ''' Assignments are ignored, so this name always has to match the embedded layout's file name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "VENDOR02.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Loading depends on this full resource path matching the embedded .rpt. Renaming the file or
    ''' its namespace has to be reflected here.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "FuelVendorRpts.VENDOR02.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Sections are reached by position, index 0 through 7. If sections are added to or removed
    ''' from the layout, these indexes shift and a property may return a different section. The
    ''' attributes keep the properties out of the designer grid and serialization.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property Section1() As Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property PageHeaderSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property DetailSection4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    ''' <summary>
    ''' DetailSection2 sits at index 4 and DetailSection1 at index 5, so the number in each name
    ''' does not follow the index order.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property DetailSection2() As Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property DetailSection1() As Section
        Get
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.[Hidden])>  _
    Public ReadOnly Property Section5() As Section
        Get
            Return Me.ReportDefinition.Sections(7)
        End Get
    End Property
End Class


<ToolboxBitmap(GetType(ExportOptions), "report.bmp")>  _
Public Class CachedVENDOR02
    Inherits Component
    Implements ICachedReport
    
    ''' <summary>
    ''' Caching is always reported as enabled, whatever is assigned.
    ''' </summary>
    Public Overridable Property IsCacheable() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.IsCacheable
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' False on every read, so cached VENDOR02 instances do not share database logon details.
    ''' </summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements CrystalDecisions.ReportSource.ICachedReport.ShareDBLogonInfo
        Get
            Return false
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' The timeout is always the library default, since the setter drops any value.
    ''' </summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements CrystalDecisions.ReportSource.ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' A separate VENDOR02 is created per call, with this component's Site copied onto it.
    ''' </summary>
    Public Overridable Function CreateReport() As ReportDocument Implements CrystalDecisions.ReportSource.ICachedReport.CreateReport
        Dim rpt As VENDOR02 = New VENDOR02
        rpt.Site = Me.Site
        Return rpt
    End Function
    
    ''' <summary>
    ''' The key is always Nothing, so no per-request cache key is provided.
    ''' </summary>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements CrystalDecisions.ReportSource.ICachedReport.GetCustomizedCacheKey
        Dim key As String = Nothing
        Return key
    End Function
End Class
