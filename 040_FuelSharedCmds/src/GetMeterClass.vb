' Looks up the previous meter reading for a unit, fluid type, meter number and meter type, and
' runs bulk updates that compute MPG and set Flagged on entry rows. The constructor builds every
' command's SQL and parameters once. Each method call then attaches the connection and transaction
' from the inherited ConnectionClass property, so that property must be set before any method
' runs. GetLastReading and GetLastPostedReading both overwrite the shared sngLastReading field, so
' LastReading reports whichever of them ran last. UpdateFlags reads the MPG column, so calling it
' before CalculateMPG compares MPG values that have not been recomputed.
Imports System.Data.SqlClient
Public Class GetMeterClass
    Inherits SharedStandard
    Private cmdSelectEntryTable As New SqlCommand
    Private cmdSelectPostedTable As New SqlCommand
    Private cmdSelectLastPostedTable As New SqlCommand
    Private cmdUpdateFlags As New SqlCommand
    Private cmdCalcMPG As New SqlCommand
    ''' <summary>
    ''' Result of the most recent lookup. A value of 0 means no earlier reading was found.
    ''' </summary>
    Private sngLastReading As Single = 0
    ''' <summary>
    ''' Takes the highest entry-table reading for this meter that is on or before the date, not
    ''' above the new reading, and not on the given ticket. The posted-table maximum replaces it
    ''' only if that maximum is higher and strictly below sngReading. Example: entry max 1200,
    ''' posted max 1250, new reading 1300 gives 1250; a posted max of 1300 leaves 1200. Returns True
    ''' only when the result is above 0.
    ''' </summary>
    Public Function GetLastReading(ByVal intUnitID As Integer, ByVal intTypeFluidID As Integer, ByVal intMeterNumber As Integer, ByVal dReadingDate As Date, ByVal strMeterType As String, ByVal sngReading As Single, ByVal intTicketID As Integer) As Boolean
        Dim obj As Object

        ' Reset first so a value from an earlier call cannot survive when both queries return
        ' NULL.
        sngLastReading = 0
        cmdSelectEntryTable.Connection = ConnectionClass.SQLConnection
        cmdSelectEntryTable.Transaction = ConnectionClass.SQLTransaction
        cmdSelectEntryTable.Parameters("@UnitID").Value = intUnitID
        cmdSelectEntryTable.Parameters("@TicketID").Value = intTicketID
        cmdSelectEntryTable.Parameters("@TypeFluidID").Value = intTypeFluidID
        cmdSelectEntryTable.Parameters("@MeterNumber").Value = intMeterNumber
        cmdSelectEntryTable.Parameters("@ReadingDate").Value = dReadingDate
        cmdSelectEntryTable.Parameters("@MeterType").Value = strMeterType
        cmdSelectEntryTable.Parameters("@NewReading").Value = sngReading
        ' Max over no matching rows returns DBNull, which IsNumeric rejects, so sngLastReading
        ' stays 0.
        obj = cmdSelectEntryTable.ExecuteScalar
        If IsNumeric(obj) Then sngLastReading = obj
        ' The posted-table query has no TicketID filter, so posted rows from the same ticket are
        ' included.
        cmdSelectPostedTable.Connection = ConnectionClass.SQLConnection
        cmdSelectPostedTable.Transaction = ConnectionClass.SQLTransaction
        cmdSelectPostedTable.Parameters("@UnitID").Value = intUnitID
        cmdSelectPostedTable.Parameters("@TypeFluidID").Value = intTypeFluidID
        cmdSelectPostedTable.Parameters("@MeterNumber").Value = intMeterNumber
        cmdSelectPostedTable.Parameters("@ReadingDate").Value = dReadingDate
        cmdSelectPostedTable.Parameters("@MeterType").Value = strMeterType
        cmdSelectPostedTable.Parameters("@NewReading").Value = sngReading
        obj = cmdSelectPostedTable.ExecuteScalar
        If IsNumeric(obj) Then
            ' The strict < here excludes a posted reading equal to the new reading, while the SQL
            ' itself allows equality. VB's And evaluates both sides.
            If sngLastReading < CSng(obj) And CSng(obj) < sngReading Then sngLastReading = obj
        End If
        ' A found reading of 0 or below is reported the same as no reading.
        If sngLastReading > 0 Then
            GetLastReading = True
        Else
            GetLastReading = False
        End If
    End Function
    ''' <summary>
    ''' Reads only the posted table, excluding the given ticket, and sets sngLastReading to that
    ''' maximum or to 0. Unlike GetLastReading, it returns True whenever the result is numeric, even
    ''' when the value is 0.
    ''' </summary>
    Public Function GetLastPostedReading(ByVal intUnitID As Integer, ByVal intTypeFluidID As Integer, ByVal intMeterNumber As Integer, ByVal dReadingDate As Date, ByVal strMeterType As String, ByVal sngReading As Single, ByVal intTicketID As Integer) As Boolean
        Dim obj As Object
        cmdSelectLastPostedTable.Connection = ConnectionClass.SQLConnection
        cmdSelectLastPostedTable.Transaction = ConnectionClass.SQLTransaction
        cmdSelectLastPostedTable.Parameters("@TicketID").Value = intTicketID
        cmdSelectLastPostedTable.Parameters("@UnitID").Value = intUnitID
        cmdSelectLastPostedTable.Parameters("@TypeFluidID").Value = intTypeFluidID
        cmdSelectLastPostedTable.Parameters("@MeterNumber").Value = intMeterNumber
        cmdSelectLastPostedTable.Parameters("@ReadingDate").Value = dReadingDate
        cmdSelectLastPostedTable.Parameters("@MeterType").Value = strMeterType
        cmdSelectLastPostedTable.Parameters("@NewReading").Value = sngReading
        obj = cmdSelectLastPostedTable.ExecuteScalar
        If IsNumeric(obj) Then
            sngLastReading = obj
            GetLastPostedReading = True
        Else
            sngLastReading = 0
            GetLastPostedReading = False
        End If

    End Function
    ''' <summary>
    ''' Recomputes MPG on every entry row, not just one unit or ticket. Example: ReadingChange 300
    ''' and Quantity 15 give 20; for an hour meter, Quantity 12 and ReadingChange 4 give 3. Rows
    ''' with a zero divisor are skipped and keep their previous MPG.
    ''' </summary>
    Public Sub CalculateMPG()
        cmdCalcMPG.Connection = ConnectionClass.SQLConnection
        cmdCalcMPG.Transaction = ConnectionClass.SQLTransaction
        cmdCalcMPG.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Clears Flagged on all entry rows, then sets it to 1 on rows that break any limit. Because
    ''' the joins are inner joins, a row with no matching unit, model or system row stays unflagged.
    ''' </summary>
    Public Sub UpdateFlags()
        cmdUpdateFlags.Connection = ConnectionClass.SQLConnection
        cmdUpdateFlags.Transaction = ConnectionClass.SQLTransaction
        cmdUpdateFlags.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns the value left by the last GetLastReading or GetLastPostedReading call.
    ''' </summary>
    Public ReadOnly Property LastReading() As Single
        Get
            LastReading = sngLastReading
        End Get
    End Property
    ''' <summary>
    ''' The commands and their parameters are created once here and reused on every call. Parameter
    ''' names set in the methods must match the names added here.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        ' Initialize the command objects.
        With cmdSelectEntryTable
            ' TicketID <> @TicketID keeps the ticket being checked from counting as its own
            ' previous reading. Both the date and the reading bounds are inclusive.
            .CommandText = "SELECT Max([FluidTicketEntryTable].[NewReading]) " & _
                           "FROM [FluidTicketEntryTable] " & _
                           "WHERE ([FluidTicketEntryTable].[UnitID] = @UnitID) AND " & _
                           "([FluidTicketEntryTable].[TicketID] <> @TicketID) AND " & _
                           "([FluidTicketEntryTable].[ReadingDate] <= @ReadingDate) AND " & _
                           "([FluidTicketEntryTable].[TypeFluidID] = @TypeFluidID) AND " & _
                           "([FluidTicketEntryTable].[MeterType] = @MeterType) AND " & _
                           "([FluidTicketEntryTable].[MeterNumber] = @MeterNumber) AND " & _
                           "([FluidTicketEntryTable].[NewReading] <= @NewReading);"

            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@TicketID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypeFluidID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterNumber", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingDate", System.Data.SqlDbType.DateTime))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterType", System.Data.SqlDbType.NVarChar))
            ' NewReading is declared Decimal, while the methods pass a Single.
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewReading", System.Data.SqlDbType.Decimal))
        End With
        With cmdSelectPostedTable
            .CommandText = "SELECT Max([PostedFluidTicketTable].[NewReading]) " & _
                           "FROM [PostedFluidTicketTable] " & _
                           "WHERE ([PostedFluidTicketTable].[UnitID] = @UnitID) AND " & _
                           "([PostedFluidTicketTable].[ReadingDate] <= @ReadingDate) AND " & _
                           "([PostedFluidTicketTable].[TypeFluidID] = @TypeFluidID) AND " & _
                           "([PostedFluidTicketTable].[MeterType] = @MeterType) AND " & _
                           "([PostedFluidTicketTable].[MeterNumber] = @MeterNumber) AND " & _
                           "([PostedFluidTicketTable].[NewReading] <= @NewReading);"

            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypeFluidID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterNumber", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingDate", System.Data.SqlDbType.DateTime))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterType", System.Data.SqlDbType.NVarChar))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewReading", System.Data.SqlDbType.Decimal))
        End With
        With cmdSelectLastPostedTable
            ' Same filters as the entry-table query, but run against the posted table.
            .CommandText = "SELECT Max([PostedFluidTicketTable].[NewReading]) " & _
                           "FROM [PostedFluidTicketTable] " & _
                           "WHERE ([PostedFluidTicketTable].[UnitID] = @UnitID) AND " & _
                           "([PostedFluidTicketTable].[TicketID] <> @TicketID) AND " & _
                           "([PostedFluidTicketTable].[ReadingDate] <= @ReadingDate) AND " & _
                           "([PostedFluidTicketTable].[TypeFluidID] = @TypeFluidID) AND " & _
                           "([PostedFluidTicketTable].[MeterType] = @MeterType) AND " & _
                           "([PostedFluidTicketTable].[MeterNumber] = @MeterNumber) AND " & _
                           "([PostedFluidTicketTable].[NewReading] <= @NewReading);"

            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@TicketID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@UnitID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@TypeFluidID", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterNumber", System.Data.SqlDbType.Int))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@ReadingDate", System.Data.SqlDbType.DateTime))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@MeterType", System.Data.SqlDbType.NVarChar))
            .Parameters.Add(New System.Data.SqlClient.SqlParameter("@NewReading", System.Data.SqlDbType.Decimal))
        End With
        With cmdCalcMPG
            ' Two statements run in one batch. The <> 0 guards prevent divide-by-zero errors. Hour
            ' meters store quantity per reading change; all other meter types store reading change
            ' per quantity.
            .CommandText = "Update [FluidTicketEntryTable] " & _
                           "Set [FluidTicketEntryTable].[MPG] = [FluidTicketEntryTable].[ReadingChange]/[FluidTicketEntryTable].[Quantity] " & _
                           "Where [FluidTicketEntryTable].[MeterType] <> 'HOUR METER' AND " & _
                           "[FluidTicketEntryTable].[Quantity]  <> 0;" & _
                           "Update [FluidTicketEntryTable] " & _
                           "Set [FluidTicketEntryTable].[MPG] = [FluidTicketEntryTable].[Quantity]/[FluidTicketEntryTable].[ReadingChange] " & _
                           "Where [FluidTicketEntryTable].[MeterType] = 'HOUR METER' AND " & _
                           "[FluidTicketEntryTable].[ReadingChange]  <> 0;"

        End With
        With cmdUpdateFlags
            ' The first statement resets every row so flags from earlier runs do not persist. In
            ' each rule, a limit of 0 in MaxMPG, MinMPG, FuelMax* or FuelTankSize turns that check
            ' off. Example: with MaxMPG 25 an MPG of 30 is flagged, but with MaxMPG 0 it is not. A
            ' NewReading below the unit's stored last meter value is also flagged.
            .CommandText = "Update [FluidTicketEntryTable] Set [FluidTicketEntryTable].[Flagged] = 0;" & _
                           "Update [FluidTicketEntryTable] " & _
                           "Set [FluidTicketEntryTable].[Flagged] = 1 " & _
                           "From [FluidTicketEntryTable] INNER JOIN  [UnitMasterTable] " & _
                           "ON [FluidTicketEntryTable].[UnitID] = [UnitMasterTable].[UnitID] INNER JOIN  [ModelCodeTable] " & _
                           "ON [UnitMasterTable].[ModelID] = [ModelCodeTable].[ModelID] INNER JOIN  [SystemControlTable] " & _
                           "ON [FluidTicketEntryTable].[SystemID] = [SystemControlTable].[SystemID] " & _
                           "Where ([FluidTicketEntryTable].[MPG] > [ModelCodeTable].[MaxMPG] AND " & _
                           "[ModelCodeTable].[MaxMPG] <> 0) OR " & _
                           "([FluidTicketEntryTable].[MPG] < [ModelCodeTable].[MinMPG] AND " & _
                           "[ModelCodeTable].[MinMPG] <> 0) OR " & _
                           "([FluidTicketEntryTable].[NewReading] < [UnitMasterTable].[LastOdometer] AND " & _
                           "[FluidTicketEntryTable].[MeterType] = 'ODOMETER') OR " & _
                           "([FluidTicketEntryTable].[NewReading] < [UnitMasterTable].[LastHourMeter] AND " & _
                           "[FluidTicketEntryTable].[MeterType] = 'HOUR METER') OR " & _
                           "([FluidTicketEntryTable].[NewReading] < [UnitMasterTable].[LastOtherMeter] AND " & _
                           "[FluidTicketEntryTable].[MeterType] = 'OTHER METER') OR " & _
                           "([FluidTicketEntryTable].[ReadingChange] > [SystemControlTable].[FuelMaxMiles] AND " & _
                           "[SystemControlTable].[FuelMaxMiles] <> 0 AND " & _
                           "[FluidTicketEntryTable].[MeterType] = 'ODOMETER') OR " & _
                           "([FluidTicketEntryTable].[ReadingChange] > [SystemControlTable].[FuelMaxHours] AND " & _
                           "[SystemControlTable].[FuelMaxHours] <> 0 AND " & _
                           "[FluidTicketEntryTable].[MeterType] = 'HOUR METER') OR " & _
                           "([FluidTicketEntryTable].[ReadingChange] > [SystemControlTable].[FuelMaxOther] AND " & _
                           "[SystemControlTable].[FuelMaxOther] <> 0 AND " & _
                           "[FluidTicketEntryTable].[MeterType] = 'OTHER METER') OR " & _
                           "([FluidTicketEntryTable].[Quantity] > [UnitMasterTable].[FuelTankSize] AND " & _
                           "[UnitMasterTable].[FuelTankSize] <> 0);"
        End With
    End Sub
End Class
