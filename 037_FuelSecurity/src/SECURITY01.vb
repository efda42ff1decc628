Imports System.ComponentModel

''' <summary>
''' Typed wrapper for the SECURITY01.rpt layout. The section properties return sections by position.
''' </summary>
Public Class SECURITY01
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Takes no arguments and sets nothing; the properties below name the layout this report uses.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' The setter discards its value, so this name stays fixed whatever a caller assigns.
            Return "SECURITY01.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' The root namespace plus the file name, which is how the layout is found among the
            ' assembly's embedded resources; renaming either means changing this string.
            Return "FuelSecurity.SECURITY01.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These attributes keep the section out of the designer's property grid and out of generated
    ''' designer code.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Taken by position, so reordering sections in the layout changes what this returns.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

End Class
