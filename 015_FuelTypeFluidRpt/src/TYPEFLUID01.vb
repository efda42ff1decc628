' Binds the TYPEFLUID01.rpt layout embedded in the assembly to a strongly typed ReportClass. The
' resource-name properties tell the engine which embedded definition to load. Section1 through
' Section5 expose that definition's sections by position. TypeFluidCodeReportClass uses the first
' two sections as its report header and page header.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


Public Class TYPEFLUID01
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' This is the short file name. FullResourceName adds the namespace prefix under which the file
    ''' is embedded, so renaming the file or the namespace means updating both values.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "TYPEFLUID01.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This value is fixed at True, and writes to it are ignored like the other overrides.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "FuelTypeFluidRpt.TYPEFLUID01.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Each SectionN returns Sections(N - 1), so the mapping depends on the section order in the
    ''' .rpt design. Reordering or removing sections changes or breaks what these properties return.
    ''' The attributes keep these properties out of the property grid and designer code, because
    ''' they are read from the loaded definition.
    ''' </summary>
    <Browsable(false), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' TypeFluidCodeReportClass uses this section as the report header.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(false), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' This section is the page header that holds the named column caption text objects.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(false), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(false), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(false), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class
