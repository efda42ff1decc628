' Reads one fuel tank together with its fluid type's code and unit of measure, and decrements a
' tank's quantity on hand. The constructor prepares two commands: the inherited SELECT, which
' joins the tank to its fluid type, and a separate UPDATE. Both run on ConnectionClass's shared
' connection and transaction. The two methods are independent: UpdateTank changes only the
' database, so the cached QtyOnHand stays stale until GetTankRecord is called again.
Imports Microsoft.VisualBasic

#Region "TankCodeTable"

Public Class TankCodeTable
    Inherits FuelSharedCmds.SharedStandard

    Private intTankID As Integer = 0
    Private intSystemID As Integer = 0
    Private bActive As Boolean = True
    Private strTankCode As String = Space(0)
    Private intTypeFluidID As Integer = 0
    Private strTypeFluidCode As String = Space(0)
    Private sngQtyOnHand As Single = 0
    Private sngFuelCost As Single = 0
    Private strUnitOfMeasure As String = Space(0)
    Private cmdUpdateTank As New SqlClient.SqlCommand

    ''' <summary>
    ''' Returns True and fills the fields when the tank exists. Because the query is an inner join,
    ''' a tank whose TypeFluidID has no fluid-type row also comes back as not found.
    ''' </summary>
    Public Function GetTankRecord(ByVal intValue As Integer) As Boolean
        Dim bolValue As Boolean = True
        'Set the command objects Connection and Transaction properties.
        Me.cmdSQL.Connection = ConnectionClass.SQLConnection
        Me.cmdSQL.Transaction = ConnectionClass.SQLTransaction

        'Set the parameter value for the TankID.
        Me.cmdSQL.Parameters("@TankID").Value = intValue

        localDT.Clear()

        Me.sqlDA.SelectCommand = Me.cmdSQL

        'Fill the datatable with values.
        Me.sqlDA.Fill(localDT)

        If localDT.Rows.Count > 0 Then
            'Get the values from the datatable
            With localDT.Rows(0)
                intSystemID = .Item("SystemID")
                intTankID = .Item("TankID")
                strTankCode = .Item("TankCode")
                bActive = .Item("Active")
                intTypeFluidID = .Item("TypeFluidID")
                strTypeFluidCode = .Item("TypeFluidCode")
                sngQtyOnHand = .Item("QtyOnHand")
                sngFuelCost = .Item("FuelCost")
                strUnitOfMeasure = .Item("UnitOfMeasure")
                bolValue = True
            End With
        Else
            intSystemID = 0
            intTankID = 0
            strTankCode = Space(0)
            bActive = False
            intTypeFluidID = 0
            strTypeFluidCode = Space(0)
            sngQtyOnHand = 0
            sngFuelCost = 0
            ' The not-found branch defaults the unit to "GALLONS", unlike the empty unit the field
            ' starts with.
            strUnitOfMeasure = "GALLONS"
            bolValue = False
        End If

        Return (bolValue)
    End Function

    ''' <summary>
    ''' Subtracts sngQtyUsed from the stored quantity in one SQL statement. For example, 100 on hand
    ''' with 12.5 used leaves 87.5, and a negative amount adds stock. It returns True even when no
    ''' row matches the TankID.
    ''' </summary>
    Public Function UpdateTank(ByVal intTankID As Integer, ByVal sngQtyUsed As Single) As Boolean
        Me.cmdUpdateTank.Parameters("@TankID").Value = intTankID
        Me.cmdUpdateTank.Parameters("@QtyUsed").Value = sngQtyUsed

        Me.cmdUpdateTank.Connection = ConnectionClass.SQLConnection
        ' Enlisting in the shared transaction means a rollback there also undoes this decrement.
        Me.cmdUpdateTank.Transaction = ConnectionClass.SQLTransaction

        Me.cmdUpdateTank.ExecuteNonQuery()

        Return (True)
    End Function

    Public ReadOnly Property SystemID() As Integer
        Get
            Return (intSystemID)
        End Get
    End Property
    Public ReadOnly Property TankID() As Integer
        Get
            Return (intTankID)
        End Get
    End Property
    Public ReadOnly Property TankCode() As String
        Get
            Return (strTankCode)
        End Get
    End Property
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
    Public ReadOnly Property UnitOfMeasure() As String
        Get
            Return (strUnitOfMeasure)
        End Get
    End Property
    Public ReadOnly Property QtyOnHand() As Single
        Get
            Return (sngQtyOnHand)
        End Get
    End Property
    Public ReadOnly Property FuelCost() As Single
        Get
            Return (sngFuelCost)
        End Get
    End Property
    Public Sub New()
        'Sets the SQL SELECT statement.
        Me.cmdSQL.CommandText = "Select [TankCodeTable].[TankID], [TankCodeTable].[SystemID], [TankCodeTable].[TankCode], " & _
                "[TankCodeTable].[Active], [TankCodeTable].[TypeFluidID], [TypeFluidCodeTable].[TypeFluidCode], " & _
                "[TypeFluidCodeTable].[UnitOfMeasure], [TankCodeTable].[QtyOnHand], [TankCodeTable].[FuelCost] " & _
                "FROM [TankCodeTable] INNER JOIN TypeFluidCodeTable ON [TankCodeTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
                "WHERE (TankCodeTable.TankID = @TankID);"

        'Adds parameters to the command object.
        Me.cmdSQL.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TankID", SqlDbType.Int))

        ' The decrement is done in SQL rather than from the cached sngQtyOnHand, so the value in
        ' the row at execution time is the one reduced.
        Me.cmdUpdateTank.CommandText = "Update [TankCodeTable] " & _
                "Set [TankCodeTable].[QtyOnHand] = [TankCodeTable].[QtyOnHand] - @QtyUsed " & _
                "Where [TankCodeTable].[TankID] = @TankID;"

        'Adds parameters to the command object.
        Me.cmdUpdateTank.Parameters.Add(New System.Data.SqlClient.SqlParameter("@TankID", SqlDbType.Int))
        ' @QtyUsed is typed Decimal, so the Single passed to UpdateTank is converted when the
        ' command runs.
        Me.cmdUpdateTank.Parameters.Add(New System.Data.SqlClient.SqlParameter("@QtyUsed", SqlDbType.Decimal))
    End Sub

End Class

#End Region
