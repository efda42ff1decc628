' Loads one vehicle unit record by its ID from a SQL Server database into private fields, and
' exposes those fields through properties. Joins resolve the unit's linked status, model,
' manufacturer, department, location, employee, tax and fluid codes. The constructor prepares two
' commands once: the inherited select command and a meter update command. GetUnitRecord runs the
' select on the shared connection and transaction and copies the first row into the fields, or
' resets them when nothing is found. Callers may then change the odometer, hour meter and other
' meter readings and their update dates through the writable properties, and call UpdateMeters to
' write those six values back for the loaded unit ID.
Option Strict On
Option Explicit On

Imports System.Data.SqlClient
Imports FuelConnection

Public Class UnitMasterTable
    Inherits SharedStandard

    ''' <summary>
    ''' Built once in the constructor with its text and parameters; only the connection, transaction
    ''' and parameter values change per call in UpdateMeters.
    ''' </summary>
    Private cmdUpdateMeters As New SqlCommand
    Private intSystemID As Integer = 0
    Private intUnitID As Integer = 0
    ''' <summary>
    ''' Space(0) returns an empty string, so every code field starts as "" rather than Nothing, and
    ''' the string properties never return Nothing before a load.
    ''' </summary>
    Private strUnitCode As String = Space(0)
    Private bActive As Boolean = True
    Private strVINNumber As String = Space(0)
    Private intUnitStatusID As Integer = 0
    Private strUnitStatusCode As String = Space(0)
    Private intModelID As Integer = 0
    Private strModelCode As String = Space(0)
    Private strModelYear As String = Space(0)
    Private intManufacturerID As Integer = 0
    Private strManufacturerCode As String = Space(0)
    Private intDepartmentID As Integer = 0
    Private strDepartmentCode As String = Space(0)
    Private intLocationID As Integer = 0
    Private strLocationCode As String = Space(0)
    Private intEmployeeID As Integer = 0
    Private strEmployeeCode As String = Space(0)
    Private intTaxID As Integer = 0
    Private strTaxCode As String = Space(0)
    ''' <summary>
    ''' The initial values "ROAD" and "ODOMETER" only hold until the first GetUnitRecord call; a
    ''' failed load resets these two fields to empty strings, not back to these values.
    ''' </summary>
    Private strOnOffRoadUse As String = "ROAD"
    Private strFuelCard As String = Space(0)
    Private intTypeFluidID As Integer = 0
    Private strTypeFluidCode As String = Space(0)
    Private bFuelTaxReport As Boolean = True
    Private strPrimaryMeter As String = "ODOMETER"
    Private intOdometerID As Integer = 0
    ''' <summary>
    ''' Date fields default to the moment the object is constructed, not to a value read from the
    ''' database.
    ''' </summary>
    Private dOdometerDate As DateTime = Now
    Private sngLastOdometer As Single = 0.0!
    Private intHourMeterID As Integer = 0
    Private dHourMeterDate As DateTime = Now
    Private sngLastHourMeter As Single = 0.0!
    Private intFuelMeterID As Integer = 0
    Private dFuelMeterDate As DateTime = Now
    Private sngLastFuelMeter As Single = 0.0!
    Private intOtherMeterID As Integer = 0
    Private dOtherMeterDate As DateTime = Now
    Private sngLastOtherMeter As Single = 0.0!
    ''' <summary>
    ''' These four dates are the last-update stamps; three of them are sent by UpdateMeters, while
    ''' dFuelMeterUpdate is only ever read from the database.
    ''' </summary>
    Private dOdometerUpdate As DateTime = Now
    Private dHourMeterUpdate As DateTime = Now
    Private dFuelMeterUpdate As DateTime = Now
    Private dOtherMeterUpdate As DateTime = Now
    ''' <summary>
    ''' Filled from ModelCodeTable through the unit's model, not from the unit row itself.
    ''' </summary>
    Private intMinMPG As Integer = 0
    Private intMaxMPG As Integer = 0
    Private intFuelTankSize As Integer = 0

    ''' <summary>
    ''' Returns True and fills every field when the select finds a row for intValue; otherwise it
    ''' clears the fields to defaults and returns False. An exception from the database or from a
    ''' conversion propagates to the caller.
    ''' </summary>
    Public Function GetUnitRecord(ByVal intValue As Integer) As Boolean
        Dim bSuccess As Boolean = True

        ' The connection and transaction are reassigned on every call, so the query runs on
        ' whatever ConnectionClass currently holds, including an open transaction, rather than on
        ' values present at construction.
        With cmdSQL
            .Connection = ConnectionClass.SQLConnection
            .Transaction = ConnectionClass.SQLTransaction
            .Parameters("@UnitID").Value = intValue
        End With
        ' Pointing the inherited adapter at cmdSQL on each call ensures Fill runs this class's
        ' unit query.
        sqlDA.SelectCommand = cmdSQL

        ' Clearing first keeps rows from an earlier call from piling up in localDT, so Rows(0) is
        ' this call's result.
        localDT.Clear()
        sqlDA.Fill(localDT)
        ' Because the query uses inner joins, a unit whose status, model, manufacturer,
        ' department, location, employee, tax or fluid ID has no matching row in its code table
        ' returns no row and lands in the Else branch, just as a missing unit does.
        If localDT.Rows.Count > 0 Then
            With localDT.Rows(0)
                ' Each conversion expects a non-null column value; CInt, CStr, CBool, CDate and
                ' CSng cannot convert DBNull, so a NULL in any selected column raises an exception
                ' here instead of falling back to a default.
                intSystemID = CInt(.Item("SystemID"))
                intUnitID = CInt(.Item("UnitID"))
                strUnitCode = CStr(.Item("UnitCode"))
                bActive = CBool(.Item("Active"))
                strVINNumber = CStr(.Item("VINNumber"))
                intUnitStatusID = CInt(.Item("UnitStatusID"))
                strUnitStatusCode = CStr(.Item("UnitStatusCode"))
                intModelID = CInt(.Item("ModelID"))
                strModelCode = CStr(.Item("ModelCode"))
                ' The query returns MinMPG and MaxMPG; DataTable column lookup by name ignores
                ' case when no exact match exists, so "minMPG" and "maxMPG" still find them.
                intMinMPG = CInt(.Item("minMPG"))
                intMaxMPG = CInt(.Item("maxMPG"))
                strModelYear = CStr(.Item("ModelYear"))
                intManufacturerID = CInt(.Item("ManufacturerID"))
                strManufacturerCode = CStr(.Item("ManufacturerCode"))
                intDepartmentID = CInt(.Item("DepartmentID"))
                strDepartmentCode = CStr(.Item("DepartmentCode"))
                intLocationID = CInt(.Item("LocationID"))
                strLocationCode = CStr(.Item("LocationCode"))
                intEmployeeID = CInt(.Item("EmployeeID"))
                strEmployeeCode = CStr(.Item("EmployeeCode"))
                intTaxID = CInt(.Item("TaxID"))
                strTaxCode = CStr(.Item("TaxCode"))
                strOnOffRoadUse = CStr(.Item("OnOffRoadUse"))
                strFuelCard = CStr(.Item("FuelCard"))
                intFuelTankSize = CInt(.Item("FuelTankSize"))
                intTypeFluidID = CInt(.Item("TypeFluidID"))
                strTypeFluidCode = CStr(.Item("TypeFluidCode"))
                bFuelTaxReport = CBool(.Item("FuelTaxReport"))
                strPrimaryMeter = CStr(.Item("PrimaryMeter"))
                intOdometerID = CInt(.Item("OdometerID"))
                dOdometerDate = CDate(.Item("OdometerDate"))
                ' Meter readings arrive as SQL decimals and are narrowed to Single, which keeps
                ' about seven significant digits.
                sngLastOdometer = CSng(.Item("LastOdometer"))
                intHourMeterID = CInt(.Item("HourMeterID"))
                dHourMeterDate = CDate(.Item("HourMeterDate"))
                sngLastHourMeter = CSng(.Item("LastHourMeter"))
                intFuelMeterID = CInt(.Item("FuelMeterID"))
                dFuelMeterDate = CDate(.Item("FuelMeterDate"))
                sngLastFuelMeter = CSng(.Item("LastFuelMeter"))
                intOtherMeterID = CInt(.Item("OtherMeterID"))
                dOtherMeterDate = CDate(.Item("OtherMeterDate"))
                sngLastOtherMeter = CSng(.Item("LastOtherMeter"))
                dOdometerUpdate = CDate(.Item("OdometerUpdate"))
                dHourMeterUpdate = CDate(.Item("HourMeterUpdate"))
                dFuelMeterUpdate = CDate(.Item("FuelMeterUpdate"))
                dOtherMeterUpdate = CDate(.Item("OtherMeterUpdate"))
                bSuccess = True
            End With
        Else
            ' Resets every field so a failed lookup does not leave the previous unit's values
            ' visible through the properties; for example, after loading unit 12 and then asking
            ' for an unknown ID, UnitID reads 0, not 12.
            intSystemID = 0
            intUnitID = 0
            strUnitCode = Space(0)
            bActive = True
            strVINNumber = Space(0)
            intUnitStatusID = 0
            strUnitStatusCode = Space(0)
            intModelID = 0
            strModelCode = Space(0)
            intMinMPG = 0
            intMaxMPG = 0
            strModelYear = Space(0)
            intManufacturerID = 0
            strManufacturerCode = Space(0)
            intDepartmentID = 0
            strDepartmentCode = Space(0)
            intLocationID = 0
            strLocationCode = Space(0)
            intEmployeeID = 0
            strEmployeeCode = Space(0)
            intTaxID = 0
            strTaxCode = Space(0)
            ' Unlike the field initialisers, the reset leaves OnOffRoadUse empty, and PrimaryMeter
            ' below likewise.
            strOnOffRoadUse = Space(0)
            strFuelCard = Space(0)
            intFuelTankSize = 0
            intTypeFluidID = 0
            strTypeFluidCode = Space(0)
            bFuelTaxReport = True
            strPrimaryMeter = Space(0)
            intOdometerID = 0
            ' Each date is reset to the time of this failed call, so after a miss the dates
            ' describe nothing stored in the database.
            dOdometerDate = Now
            sngLastOdometer = 0.0!
            intHourMeterID = 0
            dHourMeterDate = Now
            sngLastHourMeter = 0.0!
            intFuelMeterID = 0
            dFuelMeterDate = Now
            sngLastFuelMeter = 0.0!
            intOtherMeterID = 0
            dOtherMeterDate = Now
            sngLastOtherMeter = 0.0!
            dOdometerUpdate = Now
            dHourMeterUpdate = Now
            dFuelMeterUpdate = Now
            dOtherMeterUpdate = Now
            bSuccess = False
        End If

        Return bSuccess
    End Function

    ''' <summary>
    ''' Writes the three meter readings and their update dates for the unit held in intUnitID.
    ''' GetUnitRecord must have succeeded first: after a failed load intUnitID is 0, so the WHERE
    ''' clause targets UnitID 0. The fuel meter reading and its date are not part of the statement.
    ''' </summary>
    Public Sub UpdateMeters()
        ' As in GetUnitRecord, the connection and transaction are taken fresh, so the update joins
        ' any transaction that ConnectionClass has open.
        With cmdUpdateMeters
            .Connection = ConnectionClass.SQLConnection
            .Transaction = ConnectionClass.SQLTransaction
        End With
        With cmdUpdateMeters.Parameters
            ' Single values are passed into parameters declared as Decimal with precision 18 and
            ' scale 1.
            .Item("@LastOdometer").Value = sngLastOdometer
            .Item("@LastHourMeter").Value = sngLastHourMeter
            .Item("@LastOtherMeter").Value = sngLastOtherMeter
            .Item("@OdometerUpdate").Value = dOdometerUpdate
            .Item("@HourMeterUpdate").Value = dHourMeterUpdate
            .Item("@OtherMeterUpdate").Value = dOtherMeterUpdate
            .Item("@UnitID").Value = intUnitID
        End With
        ' The affected row count is discarded, so an update that matches no unit finishes without
        ' an error reaching the caller.
        cmdUpdateMeters.ExecuteNonQuery()
    End Sub

#Region "Public Properties"
    ''' <summary>
    ''' Most properties are read-only and return the field last set by GetUnitRecord; the writable
    ''' ones are exactly the six values UpdateMeters sends.
    ''' </summary>
    ReadOnly Property SystemID() As Integer
        Get
            Return intSystemID
        End Get
    End Property

    ReadOnly Property UnitID() As Integer
        Get
            Return intUnitID
        End Get
    End Property

    ReadOnly Property UnitCode() As String
        Get
            Return strUnitCode
        End Get
    End Property

    ReadOnly Property Active() As Boolean
        Get
            Return bActive
        End Get
    End Property

    ReadOnly Property VINNumber() As String
        Get
            Return strVINNumber
        End Get
    End Property

    ReadOnly Property UnitStatusID() As Integer
        Get
            Return intUnitStatusID
        End Get
    End Property

    ReadOnly Property UnitStatusCode() As String
        Get
            Return strUnitStatusCode
        End Get
    End Property

    ReadOnly Property ModelID() As Integer
        Get
            Return intModelID
        End Get
    End Property

    ReadOnly Property ModelCode() As String
        Get
            Return strModelCode
        End Get
    End Property

    ReadOnly Property MinMPG() As Integer
        Get
            Return intMinMPG
        End Get
    End Property

    ReadOnly Property MaxMPG() As Integer
        Get
            Return intMaxMPG
        End Get
    End Property

    ReadOnly Property ModelYear() As String
        Get
            Return strModelYear
        End Get
    End Property

    ReadOnly Property ManufacturerID() As Integer
        Get
            Return intManufacturerID
        End Get
    End Property

    ReadOnly Property ManufacturerCode() As String
        Get
            Return strManufacturerCode
        End Get
    End Property

    ReadOnly Property DepartmentID() As Integer
        Get
            Return intDepartmentID
        End Get
    End Property

    ReadOnly Property DepartmentCode() As String
        Get
            Return strDepartmentCode
        End Get
    End Property

    ReadOnly Property LocationID() As Integer
        Get
            Return intLocationID
        End Get
    End Property

    ReadOnly Property LocationCode() As String
        Get
            Return strLocationCode
        End Get
    End Property

    ReadOnly Property EmployeeID() As Integer
        Get
            Return intEmployeeID
        End Get
    End Property

    ReadOnly Property EmployeeCode() As String
        Get
            Return strEmployeeCode
        End Get
    End Property

    ReadOnly Property TaxID() As Integer
        Get
            Return intTaxID
        End Get
    End Property

    ReadOnly Property TaxCode() As String
        Get
            Return strTaxCode
        End Get
    End Property

    ReadOnly Property OnOffRoadUse() As String
        Get
            Return strOnOffRoadUse
        End Get
    End Property

    ReadOnly Property FuelCard() As String
        Get
            Return strFuelCard
        End Get
    End Property

    ReadOnly Property TypeFluidID() As Integer
        Get
            Return intTypeFluidID
        End Get
    End Property

    ReadOnly Property TypeFluidCode() As String
        Get
            Return strTypeFluidCode
        End Get
    End Property

    ReadOnly Property FuelTaxReport() As Boolean
        Get
            Return bFuelTaxReport
        End Get
    End Property

    ReadOnly Property FuelTankSize() As Integer
        Get
            Return intFuelTankSize
        End Get
    End Property

    ReadOnly Property PrimaryMeter() As String
        Get
            Return strPrimaryMeter
        End Get
    End Property

    ReadOnly Property OdometerID() As Integer
        Get
            Return intOdometerID
        End Get
    End Property

    ReadOnly Property OdometerDate() As DateTime
        Get
            Return dOdometerDate
        End Get
    End Property

    ''' <summary>
    ''' Setting this only changes the in-memory value; nothing reaches the database until
    ''' UpdateMeters runs.
    ''' </summary>
    Property LastOdometer() As Single
        Get
            Return sngLastOdometer
        End Get
        Set(ByVal Value As Single)
            sngLastOdometer = Value
        End Set
    End Property

    ReadOnly Property HourMeterID() As Integer
        Get
            Return intHourMeterID
        End Get
    End Property

    ReadOnly Property HourMeterDate() As DateTime
        Get
            Return dHourMeterDate
        End Get
    End Property

    Property LastHourMeter() As Single
        Get
            Return sngLastHourMeter
        End Get
        Set(ByVal Value As Single)
            sngLastHourMeter = Value
        End Set
    End Property

    ReadOnly Property FuelMeterID() As Integer
        Get
            Return intFuelMeterID
        End Get
    End Property

    ReadOnly Property FuelMeterDate() As DateTime
        Get
            Return dFuelMeterDate
        End Get
    End Property

    ''' <summary>
    ''' Read-only, matching UpdateMeters, which has no parameter for the fuel meter reading.
    ''' </summary>
    ReadOnly Property LastFuelMeter() As Single
        Get
            Return sngLastFuelMeter
        End Get
    End Property

    ReadOnly Property OtherMeterID() As Integer
        Get
            Return intOtherMeterID
        End Get
    End Property

    ReadOnly Property OtherMeterDate() As DateTime
        Get
            Return dOtherMeterDate
        End Get
    End Property

    Property LastOtherMeter() As Single
        Get
            Return sngLastOtherMeter
        End Get
        Set(ByVal Value As Single)
            sngLastOtherMeter = Value
        End Set
    End Property

    ''' <summary>
    ''' Pairs with LastOdometer; UpdateMeters sends whatever date is held here, so a caller that
    ''' changes the reading without setting this date writes back the date loaded by GetUnitRecord,
    ''' or the time of construction or of the last failed load.
    ''' </summary>
    Property OdometerUpdate() As DateTime
        Get
            Return dOdometerUpdate
        End Get
        Set(ByVal Value As DateTime)
            dOdometerUpdate = Value
        End Set
    End Property

    Property HourMeterUpdate() As DateTime
        Get
            Return dHourMeterUpdate
        End Get
        Set(ByVal Value As DateTime)
            dHourMeterUpdate = Value
        End Set
    End Property

    ''' <summary>
    ''' Read-only because the fuel meter date is not part of the update statement.
    ''' </summary>
    ReadOnly Property FuelMeterUpdate() As DateTime
        Get
            Return dFuelMeterUpdate
        End Get
    End Property

    Property OtherMeterUpdate() As DateTime
        Get
            Return dOtherMeterUpdate
        End Get
        Set(ByVal Value As DateTime)
            dOtherMeterUpdate = Value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' The base constructor runs first; the command texts and parameters are set here once, so
    ''' later calls only assign connection, transaction and parameter values.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        With cmdSQL
            ' The select lists every column GetUnitRecord reads, under the same names; adding a
            ' field means adding it here, to the row mapping and to the Else reset.
            .CommandText = "Select UnitMasterTable.UnitID, UnitMasterTable.SystemID, " & _
                "UnitMasterTable.UnitCode, UnitMasterTable.Active, " & _
                "UnitMasterTable.VINNumber, UnitMasterTable.UnitStatusID, " & _
                "UnitStatusCodeTable.UnitStatusCode, UnitMasterTable.ModelID, " & _
                "ModelCodeTable.ModelCode, ModelCodeTable.MinMPG, " & _
                "ModelCodeTable.MaxMPG, UnitMasterTable.ModelYear, " & _
                "UnitMasterTable.ManufacturerID, ManufacturerCodeTable.ManufacturerCode, " & _
                "UnitMasterTable.DepartmentID, DepartmentCodeTable.DepartmentCode, " & _
                "UnitMasterTable.LocationID, LocationCodeTable.LocationCode, " & _
                "UnitMasterTable.EmployeeID, EmployeeMasterTable.EmployeeCode, " & _
                "UnitMasterTable.TaxID, TaxCodeTable.TaxCode, UnitMasterTable.OnOffRoadUse, " & _
                "UnitMasterTable.FuelCard, UnitMasterTable.FuelTankSize, " & _
                "UnitMasterTable.TypeFluidID, TypeFluidCodeTable.TypeFluidCode, " & _
                "UnitMasterTable.FuelTaxReport, UnitMasterTable.PrimaryMeter, " & _
                "UnitMasterTable.OdometerID, UnitMasterTable.OdometerDate, " & _
                "UnitMasterTable.LastOdometer, UnitMasterTable.HourMeterID, " & _
                "UnitMasterTable.HourMeterDate, UnitMasterTable.LastHourMeter, " & _
                "UnitMasterTable.FuelMeterID, UnitMasterTable.FuelMeterDate, " & _
                "UnitMasterTable.LastFuelMeter, UnitMasterTable.OtherMeterID, " & _
                "UnitMasterTable.OtherMeterDate, UnitMasterTable.LastOtherMeter, " & _
                "UnitMasterTable.OdometerUpdate, UnitMasterTable.HourMeterUpdate, " & _
                "UnitMasterTable.FuelMeterUpdate, UnitMasterTable.OtherMeterUpdate " & _
                "FROM UnitMasterTable INNER JOIN " & _
                "UnitStatusCodeTable ON " & _
                "UnitMasterTable.UnitStatusID = UnitStatusCodeTable.UnitStatusID INNER JOIN " & _
                "ModelCodeTable ON UnitMasterTable.ModelID = ModelCodeTable.ModelID INNER JOIN " & _
                "ManufacturerCodeTable ON " & _
                "UnitMasterTable.ManufacturerID = ManufacturerCodeTable.ManufacturerID INNER JOIN " & _
                "DepartmentCodeTable ON " & _
                "UnitMasterTable.DepartmentID = DepartmentCodeTable.DepartmentID INNER JOIN " & _
                "LocationCodeTable ON " & _
                "UnitMasterTable.LocationID = LocationCodeTable.LocationID INNER JOIN " & _
                "EmployeeMasterTable ON UnitMasterTable.EmployeeID = EmployeeMasterTable.EmployeeID " & _
                "INNER JOIN TaxCodeTable ON " & _
                "UnitMasterTable.TaxID = TaxCodeTable.TaxID INNER JOIN " & _
                "TypeFluidCodeTable ON " & _
                "UnitMasterTable.TypeFluidID = TypeFluidCodeTable.TypeFluidID WHERE " & _
                "(UnitMasterTable.UnitID = @UnitID);"

            ' The single input parameter GetUnitRecord fills. The SourceColumn and DataRowVersion
            ' arguments only matter when a data adapter uses the command to update rows, not for
            ' the direct value assignment done here.
            .Parameters.Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, _
                ParameterDirection.Input, CType(0, Byte), CType(0, Byte), _
                "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
        End With

        With cmdUpdateMeters
            ' The statement writes only the odometer, hour meter and other meter columns and
            ' leaves the fuel meter columns untouched.
            .CommandText = "UPDATE [UnitMasterTable] SET [LastOdometer] = @LastOdometer, " & _
                "[LastHourMeter] = @LastHourMeter, [LastOtherMeter] = @LastOtherMeter, [OdometerUpdate] = @OdometerUpdate, " & _
                "[HourMeterUpdate] = @HourMeterUpdate, [OtherMeterUpdate] = @OtherMeterUpdate WHERE ([UnitID] = @UnitID);"

            With .Parameters
                ' Precision 18 and scale 1 describe the Decimal parameter, which UpdateMeters
                ' fills from Single fields.
                .Add(New SqlParameter("@LastOdometer", SqlDbType.Decimal, 0, ParameterDirection.Input, CType(18, Byte), CType(1, Byte), "LastOdometer", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@LastHourMeter", SqlDbType.Decimal, 0, ParameterDirection.Input, CType(18, Byte), CType(1, Byte), "LastHourMeter", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@LastOtherMeter", SqlDbType.Decimal, 0, ParameterDirection.Input, CType(18, Byte), CType(1, Byte), "LastOtherMeter", DataRowVersion.Current, False, Nothing, "", "", ""))
                ' DateTime parameters take the three update stamps straight from the fields set
                ' through the writable properties or loaded by GetUnitRecord.
                .Add(New SqlParameter("@OdometerUpdate", SqlDbType.DateTime, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "OdometerUpdate", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@HourMeterUpdate", SqlDbType.DateTime, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "HourMeterUpdate", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@OtherMeterUpdate", SqlDbType.DateTime, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "OtherMeterUpdate", DataRowVersion.Current, False, Nothing, "", "", ""))
                ' DataRowVersion.Original only affects adapter-driven updates; UpdateMeters sets
                ' this value directly from intUnitID.
                .Add(New SqlParameter("@UnitID", SqlDbType.Int, 0, ParameterDirection.Input, CType(0, Byte), CType(0, Byte), "UnitID", DataRowVersion.Original, False, Nothing, "", "", ""))
            End With
        End With
    End Sub
#End Region

End Class
