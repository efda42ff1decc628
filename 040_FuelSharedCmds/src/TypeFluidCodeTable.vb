' Looks up one fluid-type row by its ID and exposes its code, category, unit and report flags as
' read-only properties. The constructor prepares the parameterized SELECT, and GetTypeFluidRecord
' fills the parameter and loads the first returned row through the inherited adapter and data
' table. It uses ConnectionClass's shared connection and transaction. The properties reflect only
' the most recent lookup.
Imports Microsoft.VisualBasic

#Region "TypeFluidCodeTable"

Public Class TypeFluidCodeTable
    Inherits FuelSharedCmds.SharedStandard

    Private intTypeFluidID As Integer = 0
    Private strTypeFluidCode As String = Space(0)
    Private bActive As Boolean = True
    Private strFluidCategory As String = Space(0)
    Private strUnitOfMeasure As String = Space(0)
    Private bFuelTaxReport As Boolean = False
    Private bFuelConsumptionReport As Boolean = False

    ''' <summary>
    ''' Returns True and copies the row's columns when the ID exists. When it does not, it resets
    ''' every field, including the ID, and returns False, so a failed lookup never leaves values
    ''' from a previous type behind.
    ''' </summary>
    Public Function GetTypeFluidRecord(ByVal intValue As Integer) As Boolean
        Dim bolReturn As Boolean = True

        'Set the command objects Connection and Transaction properties.
        Me.cmdSQL.Connection = ConnectionClass.SQLConnection
        Me.cmdSQL.Transaction = ConnectionClass.SQLTransaction

        'Set the parameter value for the TypeFluidID.
        Me.cmdSQL.Parameters("@TypeFluidID").Value = intValue
        ' The inherited adapter is pointed at this command each call, and the data table is
        ' cleared so Rows(0) belongs to this lookup.
        Me.sqlDA.SelectCommand = Me.cmdSQL
        'Clear the datatable.
        localDT.Clear()

        'Fill the datatable with values.
        Me.sqlDA.Fill(localDT)

        If localDT.Rows.Count > 0 Then
            'Get the values from the datatable
            With localDT.Rows(0)
                intTypeFluidID = .Item("TypeFluidID")
                strTypeFluidCode = .Item("TypeFluidCode")
                bActive = .Item("Active")
                strFluidCategory = .Item("FluidCategory")
                strUnitOfMeasure = .Item("UnitOfMeasure")
                ' Each column is assigned without a DBNull check, so a null in any of them makes
                ' the conversion throw.
                bFuelConsumptionReport = .Item("FuelConsumptionReport")
                bFuelTaxReport = .Item("FuelTaxReport")
                bolReturn = True
            End With
        Else
            intTypeFluidID = 0
            strTypeFluidCode = Space(0)
            bActive = False
            strFluidCategory = Space(0)
            ' Here a missing type yields an empty unit, whereas TankCodeTable falls back to
            ' "GALLONS".
            strUnitOfMeasure = Space(0)
            bFuelConsumptionReport = False
            bFuelTaxReport = False
            bolReturn = False
        End If

        Return (bolReturn)
    End Function

    Public ReadOnly Property Active() As Boolean
        Get
            Return (bActive)
        End Get
    End Property
    Public ReadOnly Property TypeFluidID() As Integer
        Get
            Return (intTypeFluidID)
        End Get
    End Property
    Public ReadOnly Property TypeFluidCode() As String
        Get
            Return (strTypeFluidCode)
        End Get
    End Property
    Public ReadOnly Property FluidCategory() As String
        Get
            Return (strFluidCategory)
        End Get
    End Property
    Public ReadOnly Property UnitOfMeasure() As String
        Get
            Return (strUnitOfMeasure)
        End Get
    End Property
    Public ReadOnly Property FuelConsumptionReport() As Boolean
        Get
            Return (bFuelConsumptionReport)
        End Get
    End Property
    Public ReadOnly Property FuelTaxReport() As Boolean
        Get
            Return (bFuelTaxReport)
        End Get
    End Property
    Public Sub New()
        'Sets the SQL SELECT statement.
        Me.cmdSQL.CommandText = "SELECT [TypeFluidCodeTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], [TypeFluidCodeTable].[Active], " & _
                "[TypeFluidCodeTable].[FluidCategory], [TypeFluidCodeTable].[UnitOfMeasure], [TypeFluidCodeTable].[FuelTaxReport], " & _
                "[TypeFluidCodeTable].[FuelConsumptionReport] FROM [TypeFluidCodeTable] WHERE ([TypeFluidCodeTable].[TypeFluidID] = @TypeFluidID);"

        'Adds parameters to the command object.
        Me.cmdSQL.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypeFluidID", SqlDbType.Int))

    End Sub

End Class

#End Region
