' Provides the shared base for fuel-ticket import classes. ImportFuelFile has the user pick a
' file, splits its path, copies it into the same folder under StandardFileName and builds the SQL
' commands. It then raises CreateSchema, OpenImportFile, CheckDuplicate and ProcessTickets, in
' that order, for the inheriting class to handle. The ConnectionClass property must be set first,
' because every command takes its connection, transaction and SystemID from it. During ticket
' processing the inheriting class calls the protected lookups, which query units, tanks, vendors,
' employees and rates and store the results in private fields that the read-only properties
' expose. Unmatched lookups fall back to an UNKNOWN record, a fixed ID or zero.
Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Windows.Forms
Imports FuelConnection
Imports FuelStrings
Imports FuelSharedCmds

''' <summary>
''' The fields hold the results of the latest lookup only, and each lookup overwrites them, so one
''' ticket's values must be read through the properties before the next ticket is resolved.
''' </summary>
Public Class StandardInterface

	'This class contains base code for all other CalriDor import classes

#Region " Module-levelDeclarations "


	'Declarations for module-level variables
	Protected clsConn As ConnectionClass
	''' <summary>
	''' Supplies the title of the file dialog in GetFuelFile.
	''' </summary>
	Public clsFormNames As New FormNames
	Public clsMessages As New MessageText
	'Here starts fuel interfaces declarations
	Private strFullFileName As String = Space(0)
	''' <summary>
	''' Filled by ParseFileName with the part of the chosen path after the last backslash.
	''' </summary>
	Private strImportFileName As String = Space(0)
	''' <summary>
	''' Filled by ParseFileName with the folder of the chosen file, including its trailing
	''' backslash; CreateFuelFile copies into this folder.
	''' </summary>
	Private strImportFilePath As String = Space(0)
	'Needed for events
	'Here ends fuel interface declarations
	'Declarations for module level ODBC variables
	Private strStandardFileName As String = Space(0)
	''' <summary>
	''' These ODBC objects are Protected so inheriting classes can use them; the methods of this
	''' class never open or fill them.
	''' </summary>
	Protected cnODBC As New System.Data.Odbc.OdbcConnection
	Protected cmdODBC As New System.Data.Odbc.OdbcCommand
	Protected daODBC As New System.Data.Odbc.OdbcDataAdapter
	Protected dtODBC As New DataTable

	'DECLARATIONS FOR SQL OBJECTS
	Protected cmdInsertTicket As SqlClient.SqlCommand
	''' <summary>
	''' GetUnitRecord uses cmdSelectUnit through daSelectUnit, whose SelectCommand is set in
	''' CreateSelectUnitCommand, and fills dtSelectUnit with at most the one matching unit row.
	''' </summary>
	Private cmdSelectUnit As New SqlClient.SqlCommand
	Private dtSelectUnit As New DataTable
	Private daSelectUnit As New SqlClient.SqlDataAdapter
	Private cmdSelectHose As New SqlClient.SqlCommand
	Private cmdSelectTank As New SqlClient.SqlCommand
	''' <summary>
	''' Resolves a tank by its code, while cmdSelectTank goes the other way, from a TankID to its
	''' fluid type.
	''' </summary>
	Private cmdSelectTankID As New SqlClient.SqlCommand
	Private cmdTankCost As New SqlClient.SqlCommand
	Private cmdGetRate As New SqlClient.SqlCommand
	Private cmdEmployeeNo As New SqlClient.SqlCommand
	Private cmdEmployeeCode As New SqlClient.SqlCommand
	Private cmdSelectVendor As New SqlClient.SqlCommand
	Private cmdInsertVendor As New SqlClient.SqlCommand
	Private cmdUnitIDFromUnitCode As New SqlClient.SqlCommand
	Private cmdUnitIDFromFuelCard As New SqlClient.SqlCommand
	'Get command class for all standard interfaces
	Protected clsGetMeter As New GetMeterClass

	'General declarations
	'Declarations for meters to be used for any interface
	Private bUseUnitCode As Boolean = True

	''' <summary>
	''' Results of the unit, tank and employee lookups, read back through the matching read-only
	''' properties.
	''' </summary>
	Private intTankID As Integer = 0
	Private intTypeFluidID As Integer = 0
	Private intUnitID As Integer = 0
	Private intDepartmentID As Integer = 0
	Private intLocationID As Integer = 0
	Private intEmployeeID As Integer = 0
	Private intTaxID As Integer = 0
	''' <summary>
	''' Default that GetUnitRecord restores whenever the unit row is not found.
	''' </summary>
	Private strOnOffRoadUse As String = "ROAD"
	Private bFuelTaxReport As Boolean = False
	Private strPrimaryMeter As String = Space(0)
	'These variables are used for all meters
	Private intOdometerNo As Integer = 0
	''' <summary>
	''' The last meter readings stored on the unit row, so the inheriting class can compare them
	''' with a new reading.
	''' </summary>
	Private sngLastOdometer As Single = 0
	Private intHourMeterNo As Integer = 0
	Private sngLastHourMeter As Single = 0
	Private intFuelMeterNo As Integer = 0
	Private sngLastFuelMeter As Single = 0
	Private intOtherMeterNo As Integer = 0
	Private sngLastOtherMeter As Single = 0
	''' <summary>
	''' CDate(Nothing) gives the default Date value, which stays until the ReadingDate property is
	''' set.
	''' </summary>
	Private dReadingDate As Date = CDate(Nothing)
	Private intVendorID As Integer = 0
	Private strTankCode As String = Space(0)
	Private strTranNo As String = Space(0)
	''' <summary>
	''' Keeps the unit's own fluid type after GetTankRecord has replaced intTypeFluidID with the
	''' tank's.
	''' </summary>
	Private intUnitTypeFluidID As Integer = 0
	Private strEmployeeCodeText As String = Space(0)
	''' <summary>
	''' Ticket values set by the inheriting class through properties; only sngUnitCost and
	''' sngFuelRate are also written by lookups.
	''' </summary>
	Private sngGallons As Single = 0
	Private sngUnitCost As Single = 0
	Private sngTotalCost As Single = 0
	Private sngFuelRate As Single = 0
	Private sngMPG As Single = 0
	Private strUnitCodeText As String = Space(0)
	Private strFuelCardText As String = Space(0)
	Private bUseUnitCodeText As Boolean = False
	Private sngNewReading As Single = 0
	Private sngLastReading As Single = 0


#End Region

#Region " Events To Be Declared In Inherited Class "


	'EVENTS FOR BASE CODE OF ALL IMPORT RUNS
	Protected Event CreateSchema()
	''' <summary>
	''' Raised by ImportFuelFile in this order: CreateSchema, OpenImportFile, CheckDuplicate, then
	''' ProcessTickets.
	''' </summary>
	Protected Event OpenImportFile()
	Protected Event CheckDuplicate()

	'Here starts fuel events
	'Event definitions for updating progress bar
	Public Event UpdateProgressBar()
	'Here ends fuel events
	'EVENTS FOR BASE CODE OF ALL IMPORT RUNS
	Public Event ResetProgressBar(ByVal intMaxValue As Integer)
	''' <summary>
	''' Raised once, after the file is chosen, so the form can repaint before the longer steps.
	''' </summary>
	Public Event RefreshWindow()
	''' <summary>
	''' Raised only when no CheckDuplicate handler has cleared ShouldContinue.
	''' </summary>
	Protected Event ProcessTickets()

	'Allows the inherited class to cancel the import run
	Private bShouldContinue As Boolean = True

	'Here starts fuel page routine

#End Region

#Region " Implemented Subs And Functions For Fuel Interfaces "


	'Code to import fuel interface files
	'Standard function to show resetting of STD progress bar
	'Should be implemented in all STD interfaces
	'Standard function to show update of STD progress bar
	Public Function ImportFuelFile() As Boolean
		'Reset STD progress bar
		RaiseEvent ResetProgressBar(10)
		'Choose the file to be imported
		If Not GetFuelFile() Then Return False
		'Update progress bar
		RaiseEvent RefreshWindow()
		' The bar is reset to a maximum of 10, and this method raises seven updates in all: one
		' inside GetFuelFile and six here.
		RaiseEvent UpdateProgressBar()
		'Create all file pointers needed and do first cut at error checking
		ParseFileName()
		RaiseEvent UpdateProgressBar()

		'Create a copy of the original in the import directory
		CreateFuelFile()
		' The copy just made needs strImportFilePath, so ParseFileName has to run before
		' CreateFuelFile.
		RaiseEvent UpdateProgressBar()

		'Create the schema of the standard file
		RaiseEvent CreateSchema()
		RaiseEvent UpdateProgressBar()

		'Create SQL Commands
		CreateSQLCommands()
		' From here on the lookup commands exist, so OpenImportFile and ProcessTickets handlers
		' may call the protected lookups; calling them earlier would use commands without text or
		' parameters.
		RaiseEvent UpdateProgressBar()

		'Open the from file
		'Update progress bar
		RaiseEvent OpenImportFile()
		RaiseEvent UpdateProgressBar()

		'Check for duplicate import run
		bShouldContinue = True
		RaiseEvent CheckDuplicate()

		'Allow for cancelling import run if user decides to do so
		'They will be asked if they want to import anyway
		'Change the Allow value here
		If bShouldContinue Then
			' CheckDuplicate handlers can clear ShouldContinue to stop here. It is reset to True
			' before CheckDuplicate is raised on each call.
			RaiseEvent ProcessTickets()
		Else
			' By this point the file has already been copied and the commands built; only ticket
			' processing is skipped.
			Return False
		End If
		' True means only that ProcessTickets was raised and its handlers returned, not that any
		' ticket was written.
		Return True
	End Function

	'Here ends fuel interface routines

#End Region

#Region " Protected Subs For Inherited Classes "


	'Progress bar routines for inherited classes
	Protected Sub ResetPB(ByVal intMax As Integer)
		' In VB only the declaring class can raise an event, so inheriting classes drive the
		' progress bar through these two wrappers.
		RaiseEvent ResetProgressBar(intMax)
	End Sub

	Protected Sub UpdatePB()
		RaiseEvent UpdateProgressBar()
	End Sub

	'Get the UnitID from the UnitCode, falls back to the UNKNOWN unit
	Protected Sub GetUnitIDFromUnitCode(ByVal strUnitCode As String)
		' Connection and transaction are reassigned on every call so the query runs inside
		' whatever transaction clsConn holds at the time.
		cmdUnitIDFromUnitCode.Connection = clsConn.SQLConnection
		cmdUnitIDFromUnitCode.Transaction = clsConn.SQLTransaction
		cmdUnitIDFromUnitCode.Parameters("@SystemID").Value = clsConn.SystemID
		cmdUnitIDFromUnitCode.Parameters("@UnitCode").Value = strUnitCode
		Dim objResult As Object = cmdUnitIDFromUnitCode.ExecuteScalar()
		' IsNumeric is False both when no row matches (ExecuteScalar returns Nothing) and when the
		' column is DBNull.
		If IsNumeric(objResult) Then
			intUnitID = Convert.ToInt32(objResult)
		Else
			' The fallback reuses the same command with the code UNKNOWN; @SystemID keeps the
			' value set above.
			cmdUnitIDFromUnitCode.Parameters("@UnitCode").Value = "UNKNOWN"
			objResult = cmdUnitIDFromUnitCode.ExecuteScalar()
			If IsNumeric(objResult) Then
				intUnitID = Convert.ToInt32(objResult)
			Else
				' 0 when even the UNKNOWN unit is missing for this SystemID.
				intUnitID = 0
			End If
		End If
		' With an ID of 0 or any unmatched ID, GetUnitRecord finds no row and resets all unit
		' fields to their defaults.
		GetUnitRecord()
	End Sub

	'Get the UnitID from the FuelCard, falls back to the UNKNOWN unit
	Protected Sub GetUnitIDFromFuelCard(ByVal strFuelCard As String)
		cmdUnitIDFromFuelCard.Connection = clsConn.SQLConnection
		cmdUnitIDFromFuelCard.Transaction = clsConn.SQLTransaction
		cmdUnitIDFromFuelCard.Parameters("@SystemID").Value = clsConn.SystemID
		cmdUnitIDFromFuelCard.Parameters("@FuelCard").Value = strFuelCard
		Dim objResult As Object = cmdUnitIDFromFuelCard.ExecuteScalar()
		If IsNumeric(objResult) Then
			intUnitID = Convert.ToInt32(objResult)
		Else
			' On a miss, GetUnitIDFromUnitCode("UNKNOWN") sets intUnitID and loads its unit
			' record, and the call below loads the same record again.
			GetUnitIDFromUnitCode("UNKNOWN")
		End If
		GetUnitRecord()
	End Sub

	'Fill the unit values from the UnitMasterTable
	Protected Sub GetUnitRecord()
		cmdSelectUnit.Connection = clsConn.SQLConnection
		cmdSelectUnit.Transaction = clsConn.SQLTransaction
		cmdSelectUnit.Parameters("@SystemID").Value = clsConn.SystemID
		cmdSelectUnit.Parameters("@UnitID").Value = intUnitID
		' Clearing first keeps a previous unit's row out of the table, so Rows(0) is always the
		' unit just queried.
		dtSelectUnit.Clear()
		daSelectUnit.Fill(dtSelectUnit)
		If dtSelectUnit.Rows.Count > 0 Then
			Dim drUnit As DataRow = dtSelectUnit.Rows(0)
			intDepartmentID = Convert.ToInt32(drUnit("DepartmentID"))
			intLocationID = Convert.ToInt32(drUnit("LocationID"))
			intEmployeeID = Convert.ToInt32(drUnit("EmployeeID"))
			intTaxID = Convert.ToInt32(drUnit("TaxID"))
			' TypeFluidID is copied into both intTypeFluidID and intUnitTypeFluidID; a later tank
			' lookup changes only the first.
			intTypeFluidID = Convert.ToInt32(drUnit("TypeFluidID"))
			strOnOffRoadUse = Convert.ToString(drUnit("OnOffRoadUse"))
			bFuelTaxReport = Convert.ToBoolean(drUnit("FuelTaxReport"))
			strPrimaryMeter = Convert.ToString(drUnit("PrimaryMeter"))
			intOdometerNo = Convert.ToInt32(drUnit("OdometerID"))
			sngLastOdometer = Convert.ToSingle(drUnit("LastOdometer"))
			intHourMeterNo = Convert.ToInt32(drUnit("HourMeterID"))
			sngLastHourMeter = Convert.ToSingle(drUnit("LastHourMeter"))
			intFuelMeterNo = Convert.ToInt32(drUnit("FuelMeterID"))
			sngLastFuelMeter = Convert.ToSingle(drUnit("LastFuelMeter"))
			intOtherMeterNo = Convert.ToInt32(drUnit("OtherMeterID"))
			sngLastOtherMeter = Convert.ToSingle(drUnit("LastOtherMeter"))
			intUnitTypeFluidID = Convert.ToInt32(drUnit("TypeFluidID"))
		Else
			' No row: every unit field goes back to its declared default, so nothing from the
			' previous unit carries over.
			intDepartmentID = 0
			intLocationID = 0
			intEmployeeID = 0
			intTaxID = 0
			intTypeFluidID = 0
			strOnOffRoadUse = "ROAD"
			bFuelTaxReport = False
			strPrimaryMeter = Space(0)
			intOdometerNo = 0
			sngLastOdometer = 0
			intHourMeterNo = 0
			sngLastHourMeter = 0
			intFuelMeterNo = 0
			sngLastFuelMeter = 0
			intOtherMeterNo = 0
			sngLastOtherMeter = 0
			intUnitTypeFluidID = 0
		End If
	End Sub

	'Get the TankID from the hose number, falls back to the UNKNOWN tank
	Protected Sub GetTankIDFromHoseNo(ByVal intHoseNo As Integer)
		cmdSelectHose.Connection = clsConn.SQLConnection
		cmdSelectHose.Transaction = clsConn.SQLTransaction
		cmdSelectHose.Parameters("@SystemID").Value = clsConn.SystemID
		cmdSelectHose.Parameters("@HoseNo").Value = intHoseNo
		Dim objResult As Object = cmdSelectHose.ExecuteScalar()
		' A missing hose goes through GetTankID("UNKNOWN"), which sets TankID 1 if no tank has
		' that code.
		If IsNumeric(objResult) Then
			intTankID = Convert.ToInt32(objResult)
		Else
			GetTankID("UNKNOWN")
		End If
		' Loads the fluid type of whichever tank was chosen above.
		GetTankRecord()
	End Sub

	'Get the type fluid of the current tank
	Protected Sub GetTankRecord()
		cmdSelectTank.Connection = clsConn.SQLConnection
		cmdSelectTank.Transaction = clsConn.SQLTransaction
		' This query filters by TankID only, unlike the hose and unit queries, which also filter
		' by SystemID.
		cmdSelectTank.Parameters("@TankID").Value = intTankID
		Dim objResult As Object = cmdSelectTank.ExecuteScalar()
		If IsNumeric(objResult) Then
			' Replaces the unit's fluid type set by GetUnitRecord, so when a unit lookup follows a
			' tank lookup, TypeFluidID shows the unit's fluid instead of the tank's.
			intTypeFluidID = Convert.ToInt32(objResult)
		Else
			intTypeFluidID = 0
		End If
	End Sub

	'Get the fuel cost of the current tank
	Protected Sub GetTankCost()
		cmdTankCost.Connection = clsConn.SQLConnection
		cmdTankCost.Transaction = clsConn.SQLTransaction
		cmdTankCost.Parameters("@TankID").Value = intTankID
		Dim objResult As Object = cmdTankCost.ExecuteScalar()
		If IsNumeric(objResult) Then
			' Overwrites any UnitCost the inheriting class set; 0 when the tank is not found or
			' has no cost.
			sngUnitCost = Convert.ToSingle(objResult)
		Else
			sngUnitCost = 0
		End If
	End Sub

	'Get the VendorID, adds the vendor if it is not there
	Protected Sub GetVendorRecord(ByVal strVendorCode As String)
		cmdSelectVendor.Connection = clsConn.SQLConnection
		cmdSelectVendor.Transaction = clsConn.SQLTransaction
		cmdSelectVendor.Parameters("@VendorCode").Value = strVendorCode
		Dim objResult As Object = cmdSelectVendor.ExecuteScalar()
		If IsNumeric(objResult) Then
			intVendorID = Convert.ToInt32(objResult)
		Else
			' Only the transaction is set here; the connection comes from CreateVendorCommands.
			' The insert batch returns the new identity through ExecuteScalar.
			cmdInsertVendor.Transaction = clsConn.SQLTransaction
			cmdInsertVendor.Parameters("@VendorCode").Value = strVendorCode
			objResult = cmdInsertVendor.ExecuteScalar()
			If IsNumeric(objResult) Then
				intVendorID = Convert.ToInt32(objResult)
			Else
				' 1 is used when the insert returns no numeric identity.
				intVendorID = 1
			End If
		End If
	End Sub

	'Get the TankID from the TankCode
	Protected Sub GetTankID(ByVal strTankCode As String)
		cmdSelectTankID.Connection = clsConn.SQLConnection
		cmdSelectTankID.Transaction = clsConn.SQLTransaction
		cmdSelectTankID.Parameters("@TankCode").Value = strTankCode
		Dim objResult As Object = cmdSelectTankID.ExecuteScalar()
		If IsNumeric(objResult) Then
			intTankID = Convert.ToInt32(objResult)
		Else
			' No tank with this code gives TankID 1, whose fluid type GetTankRecord then loads.
			intTankID = 1
		End If
		GetTankRecord()
	End Sub

	'Get the fuel rate of a tank at a given time
	Protected Sub GetFuelRate(ByVal intTankID As Integer, ByVal dFuelDateTime As Date)
		Dim objRate As Object
		With cmdGetRate
			.Connection = clsConn.SQLConnection
			.Transaction = clsConn.SQLTransaction
			.Parameters("@TankID").Value = intTankID
			.Parameters("@FuelDateTime").Value = dFuelDateTime
		End With
		objRate = cmdGetRate.ExecuteScalar()
		' A rate matches when the time lies in its period, ends included; for example, a period
		' from 08:00 to 17:00 matches a fuel time of 12:00 or 17:00. No matching period gives 0;
		' if several match, ExecuteScalar takes the first row returned.
		If IsNumeric(objRate) Then
			sngFuelRate = CSng(objRate)
		Else
			sngFuelRate = 0
		End If
	End Sub

	'Get the EmployeeID from the employee number
	Protected Sub GetEmployeeNo(ByVal strEmployeeNumber As String)
		cmdEmployeeNo.Connection = clsConn.SQLConnection
		cmdEmployeeNo.Transaction = clsConn.SQLTransaction
		cmdEmployeeNo.Parameters("@EmployeeNo").Value = strEmployeeNumber
		cmdEmployeeNo.Parameters("@SystemID").Value = clsConn.SystemID
		Dim objResult As Object = cmdEmployeeNo.ExecuteScalar()
		' IsNothing only tests for no matching row; an employee number that is not found falls
		' back to the UNKNOWN employee code.
		If Not IsNothing(objResult) Then
			intEmployeeID = CInt(objResult)
		Else
			GetEmployeeCode("UNKNOWN")
		End If
	End Sub

	'Get the EmployeeID from the employee code, falls back to the UNKNOWN employee
	Protected Sub GetEmployeeCode(ByVal strEmployeeCode As String)
		' Trimmed because padding from a fixed-width source would stop the code from matching.
		strEmployeeCode = Trim(strEmployeeCode)
		cmdEmployeeCode.Connection = clsConn.SQLConnection
		cmdEmployeeCode.Transaction = clsConn.SQLTransaction
		cmdEmployeeCode.Parameters("@EmployeeCode").Value = strEmployeeCode
		cmdEmployeeCode.Parameters("@SystemID").Value = clsConn.SystemID
		Dim objResult As Object = cmdEmployeeCode.ExecuteScalar()
		If Not IsNothing(objResult) Then
			intEmployeeID = CInt(objResult)
		Else
			' If UNKNOWN is also missing, objResult is Nothing and CInt(Nothing) gives 0.
			cmdEmployeeCode.Parameters("@EmployeeCode").Value = "UNKNOWN"
			objResult = cmdEmployeeCode.ExecuteScalar()
			intEmployeeID = CInt(objResult)
		End If
	End Sub

#End Region

#Region " Overloaded Property Procedures For Base Code Class "


	'PROPERTY PROCEDURES FOR BASE CODE CLASS
	Public WriteOnly Property ShouldContinue() As Boolean
		Set(ByVal Value As Boolean)
			' Write-only, so CheckDuplicate handlers can stop the import before ProcessTickets is
			' raised.
			bShouldContinue = Value
		End Set
	End Property
	'Here start fuel properties
	Public ReadOnly Property FullFileName() As String
		Get
			FullFileName = strFullFileName
		End Get
	End Property

	''' <summary>
	''' Must be set before ImportFuelFile; CreateSQLCommands and every lookup read clsConn.
	''' </summary>
	Public WriteOnly Property ConnectionClass() As ConnectionClass
		Set(ByVal Value As ConnectionClass)
			clsConn = Value
		End Set
	End Property

	''' <summary>
	''' Includes the trailing backslash, so a file name can be appended directly.
	''' </summary>
	Public ReadOnly Property ImportFilePath() As String
		Get
			ImportFilePath = strImportFilePath
		End Get
	End Property

	''' <summary>
	''' Must be set before ImportFuelFile; CreateFuelFile copies the chosen file to ImportFilePath
	''' plus this name.
	''' </summary>
	Public Property StandardFileName() As String
		Get
			StandardFileName = strStandardFileName
		End Get
		Set(ByVal Value As String)
			strStandardFileName = Value
		End Set
	End Property


	''' <summary>
	''' Only stored here; the methods of this class never read it.
	''' </summary>
	Public Property UseUnitCode() As Boolean
		Get
			Return bUseUnitCode
		End Get
		Set(ByVal Value As Boolean)
			bUseUnitCode = Value
		End Set
	End Property

	Public Property UnitCodeText() As String
		Get
			UnitCodeText = strUnitCodeText
		End Get
		Set(ByVal Value As String)
			strUnitCodeText = Value
		End Set
	End Property

	Public Property EmployeeCodeText() As String
		Get
			EmployeeCodeText = strEmployeeCodeText
		End Get
		Set(ByVal Value As String)
			strEmployeeCodeText = Value
		End Set
	End Property

	Public Property FuelCardText() As String
		Get
			FuelCardText = strFuelCardText
		End Get
		Set(ByVal Value As String)
			strFuelCardText = Value
		End Set
	End Property

	Public Property TranNumber() As String
		Get
			TranNumber = strTranNo
		End Get
		Set(ByVal Value As String)
			' Longer values keep their first 15 characters untrimmed; shorter ones are trimmed, so
			' " T100 " becomes "T100".
			If Value.Length > 15 Then
				strTranNo = Value.Substring(0, 15)
			Else
				strTranNo = Value.Trim
			End If
		End Set
	End Property

	Public Property ReadingDate() As Date
		Get
			Return dReadingDate
		End Get
		Set(ByVal Value As Date)
			dReadingDate = Value
		End Set
	End Property


	Public Property TotalCost() As Single
		Get
			TotalCost = sngTotalCost
		End Get
		Set(ByVal Value As Single)
			sngTotalCost = Value
		End Set
	End Property

	Public Property TankCode() As String
		Get
			TankCode = strTankCode
		End Get
		Set(ByVal Value As String)
			strTankCode = Value
		End Set
	End Property

	Public Property Gallons() As Single
		Get
			Gallons = sngGallons
		End Get
		Set(ByVal Value As Single)
			sngGallons = Value
		End Set
	End Property

	Public Property UnitCost() As Single
		Get
			UnitCost = sngUnitCost
		End Get
		Set(ByVal Value As Single)
			sngUnitCost = Value
		End Set
	End Property


	Public Property VendorID() As Integer
		Get
			VendorID = intVendorID
		End Get
		Set(ByVal Value As Integer)
			intVendorID = Value
		End Set
	End Property

	Public Property NewReading() As Single
		Get
			NewReading = sngNewReading
		End Get
		Set(ByVal Value As Single)
			sngNewReading = Value
		End Set
	End Property

	Public Property LastReading() As Single
		Get
			LastReading = sngLastReading
		End Get
		Set(ByVal Value As Single)
			sngLastReading = Value
		End Set
	End Property
	Public Property FuelRate() As Single
		Get
			Return sngFuelRate
		End Get
		Set(ByVal Value As Single)
			sngFuelRate = Value
		End Set
	End Property
	''' <summary>
	''' The getter recomputes the value from the current readings on every read, so a value set
	''' through the setter is overwritten. With an hour meter it is gallons per hour: 20 gallons,
	''' readings 1510 and 1500 give 20 / 10 = 2. Otherwise it is distance per gallon: readings 12300
	''' and 12000 with 15 gallons give 300 / 15 = 20. A zero divisor gives 0.
	''' </summary>
	Public Property MPG() As Single
		Get
			If PrimaryMeter = "HOUR METER" Then
				If (NewReading - LastReading) <> 0 Then
					sngMPG = Gallons / (NewReading - LastReading)
				Else
					sngMPG = 0
				End If
			Else
				If Gallons <> 0 Then
					sngMPG = (NewReading - LastReading) / Gallons
				Else
					sngMPG = 0
				End If
			End If
			Return sngMPG
		End Get
		Set(ByVal Value As Single)
			sngMPG = Value
		End Set
	End Property
	''' <summary>
	''' These read-only properties return whatever the latest unit, tank or employee lookup stored.
	''' </summary>
	Public ReadOnly Property TankID() As Integer
		Get
			TankID = intTankID
		End Get
	End Property

	Public ReadOnly Property UnitID() As Integer
		Get
			UnitID = intUnitID
		End Get
	End Property
	Public ReadOnly Property DepartmentID() As Integer
		Get
			DepartmentID = intDepartmentID
		End Get
	End Property
	Public ReadOnly Property LocationID() As Integer
		Get
			LocationID = intLocationID
		End Get
	End Property
	Public ReadOnly Property EmployeeID() As Integer
		Get
			EmployeeID = intEmployeeID
		End Get
	End Property
	Public ReadOnly Property TaxID() As Integer
		Get
			TaxID = intTaxID
		End Get
	End Property
	Public ReadOnly Property TypeFluidID() As Integer
		Get
			TypeFluidID = intTypeFluidID
		End Get
	End Property
	Public ReadOnly Property OnOffRoadUse() As String
		Get
			Return strOnOffRoadUse
		End Get
	End Property
	Public ReadOnly Property FuelTaxReport() As Boolean
		Get
			Return bFuelTaxReport
		End Get
	End Property
	Public ReadOnly Property PrimaryMeter() As String
		Get
			Return strPrimaryMeter
		End Get
	End Property
	'These properties define meters to be used for any interface
	Public ReadOnly Property OdometerNo() As Integer
		Get
			OdometerNo = intOdometerNo
		End Get
	End Property
	Public ReadOnly Property LastOdometer() As Single
		Get
			LastOdometer = sngLastOdometer
		End Get
	End Property
	Public ReadOnly Property HourMeterNo() As Integer
		Get
			HourMeterNo = intHourMeterNo
		End Get
	End Property
	Public ReadOnly Property LastHourMeter() As Single
		Get
			LastHourMeter = sngLastHourMeter
		End Get
	End Property
	Public ReadOnly Property FuelMeterNo() As Integer
		Get
			FuelMeterNo = intFuelMeterNo
		End Get
	End Property
	Public ReadOnly Property LastFuelMeter() As Single
		Get
			LastFuelMeter = sngLastFuelMeter
		End Get
	End Property
	Public ReadOnly Property OtherMeterNo() As Integer
		Get
			OtherMeterNo = intOtherMeterNo
		End Get
	End Property
	Public ReadOnly Property LastOtherMeter() As Single
		Get
			LastOtherMeter = sngLastOtherMeter
		End Get
	End Property

	Public ReadOnly Property UnitTypeFluidID() As Integer
		Get
			Return intUnitTypeFluidID
		End Get
	End Property
#End Region

#Region " Subs For Implemented Class "

	'SUBROUTINES FOR BASE CODE CLASS
	Private Sub CreateSQLCommands()
		' The meter helper gets the same connection class before the commands are built.
		clsGetMeter.ConnectionClass = clsConn

		'Get the different calls for the SQL command
		'Insert to FluidTicketEntryTable
		CreateInsertTicketCommand()
		'Select unit from the UnitMasterTable
		CreateSelectUnitCommand()
		'Get UnitID based on FuelCard info
		CreateUnitByFuelCardCommand()
		'Get UnitID based on UnitCode
		CreateUnitByUnitCodeCommand()
		'Get the tankID from a hose number
		CreateHoseCommand()
		'Get the type fluid from the TankID
		CreateTankCommand()
		'Selecting a vendor by Vendor Name
		CreateVendorCommands()
		'GetEmployeeNo command
		CreateGetEmployeeNO()
		'Create employee code command
		CreateGetEmployeeCode()
		'Get the fuel rate command
		CreateGetRate()
	End Sub

	Private Sub CreateInsertTicketCommand()
		' A new command is created on each run, so its parameter list starts empty. No transaction
		' is set here; the inheriting class fills the parameters and runs the insert.
		cmdInsertTicket = New SqlClient.SqlCommand
		cmdInsertTicket.Connection = clsConn.SQLConnection
		cmdInsertTicket.CommandText = _
		  "INSERT INTO [FluidTicketEntryTable] (" & _
		  "[SystemID], [PumpTransactionNo], [UnitID], [ReadingDate], " & _
		  "[TicketDate], [VendorID], [TankID], [TypeFluidID], " & _
		  "[TaxID], [DepartmentID], [EmployeeID], [OnOffRoadUse], " & _
		  "[FuelTaxReport], [OutSidePurchase], [CostPerUnit], [TotalCost], " & _
		  "[Quantity], [FluidUnitOfMeasure], [CostPerUnitEntered], [MeterReading], " & _
		  "[MeterType], [MeterNumber], [NewReading], [LastReading], " & _
		  "[ReadingChange], [Tagged], [MPG], [LocationID]) " & _
		  "VALUES (@SystemID, @PumpTransactionNo, @UnitID, @ReadingDate, " & _
		  "@TicketDate, @VendorID, @TankID, @TypeFluidID, " & _
		  "@TaxID, @DepartmentID, @EmployeeID, @OnOffRoadUse, " & _
		  "@FuelTaxReport, @OutSidePurchase, @CostPerUnit, @TotalCost, " & _
		  "@Quantity, @FluidUnitOfMeasure, @CostPerUnitEntered, @MeterReading, " & _
		  "@MeterType, @MeterNumber, @NewReading, @LastReading, " & _
		  "@ReadingChange, @Tagged, @MPG, @LocationID);"

		With cmdInsertTicket.Parameters
			' Each parameter is mapped to a source column of the same name; the two numbers after
			' the direction are precision and scale, used only by the Decimal parameters.
			.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@PumpTransactionNo", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "PumpTransactionNo", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@ReadingDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "ReadingDate", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@TicketDate", SqlDbType.DateTime, 0, ParameterDirection.Input, 0, 0, "TicketDate", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@VendorID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "VendorID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@TankID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TankID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@TypeFluidID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TypeFluidID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@TaxID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "TaxID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@DepartmentID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "DepartmentID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@EmployeeID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "EmployeeID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@OnOffRoadUse", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "OnOffRoadUse", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@FuelTaxReport", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "FuelTaxReport", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@OutSidePurchase", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "OutSidePurchase", DataRowVersion.Current, False, Nothing, "", "", ""))
			' Costs keep 5 decimal places, quantity 3, readings 1 and MPG 4.
			.Add(New SqlClient.SqlParameter("@CostPerUnit", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 5, "CostPerUnit", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@TotalCost", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 5, "TotalCost", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@Quantity", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 3, "Quantity", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@FluidUnitOfMeasure", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "FluidUnitOfMeasure", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@CostPerUnitEntered", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "CostPerUnitEntered", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@MeterReading", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "MeterReading", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@MeterType", SqlDbType.NVarChar, 0, ParameterDirection.Input, 0, 0, "MeterType", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@MeterNumber", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "MeterNumber", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@NewReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "NewReading", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@LastReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastReading", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@ReadingChange", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "ReadingChange", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@Tagged", SqlDbType.Bit, 0, ParameterDirection.Input, 0, 0, "Tagged", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@MPG", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 4, "MPG", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@LocationID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "LocationID", DataRowVersion.Current, False, Nothing, "", "", ""))
		End With
	End Sub

	Private Sub CreateSelectUnitCommand()
		cmdSelectUnit.Connection = clsConn.SQLConnection
		cmdSelectUnit.CommandText = _
		"SELECT [UnitMasterTable].[UnitID], [UnitMasterTable].[SystemID], " & _
		  "[UnitMasterTable].[UnitCode], [UnitMasterTable].[DepartmentID], " & _
		  "[UnitMasterTable].[LocationID], [UnitMasterTable].[EmployeeID], " & _
		  "[UnitMasterTable].[TaxID], [UnitMasterTable].[OnOffRoadUse], " & _
		  "[UnitMasterTable].[FuelCard], [UnitMasterTable].[TypeFluidID], " & _
		  "[UnitMasterTable].[FuelTaxReport], [UnitMasterTable].[PrimaryMeter], " & _
		  "[UnitMasterTable].[OdometerID], [UnitMasterTable].[LastOdometer], " & _
		  "[UnitMasterTable].[HourMeterID], [UnitMasterTable].[LastHourMeter], " & _
		  " [UnitMasterTable].[FuelMeterID], [UnitMasterTable].[LastFuelMeter], " & _
		  "[UnitMasterTable].[OtherMeterID], [UnitMasterTable].[LastOtherMeter] " & _
		  " FROM [UnitMasterTable] WHERE ([UnitMasterTable].[SystemID] = @SystemID)" & _
		  " AND ([UnitMasterTable].[UnitID] = @UnitID);"

		With cmdSelectUnit.Parameters
			' These commands are fields kept between runs, so the list is cleared before
			' parameters are added; otherwise a second ImportFuelFile would add duplicate names.
			.Clear()
			.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
			.Add(New SqlClient.SqlParameter("@UnitID", SqlDbType.Int, 0, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
		End With

		' Linking the adapter here lets GetUnitRecord fill the table without building a command
		' each time.
		daSelectUnit.SelectCommand = cmdSelectUnit

	End Sub

	Private Sub CreateUnitByFuelCardCommand()
		cmdUnitIDFromFuelCard.Connection = clsConn.SQLConnection
        cmdUnitIDFromFuelCard.CommandText = "SELECT [UnitMasterTable].[UnitID] " & _
          "FROM [UnitMasterTable] " & _
          "WHERE ([UnitMasterTable].[SystemID] = @SystemID) " & _
          "AND ([UnitMasterTable].[FuelCard] = @FuelCard);"
		With cmdUnitIDFromFuelCard.Parameters
			.Clear()
			.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int))
			' Fuel card values are sent as VarChar of length 15.
			.Add(New SqlClient.SqlParameter("@FuelCard", SqlDbType.VarChar, 15))
		End With
	End Sub
	Private Sub CreateUnitByUnitCodeCommand()
		cmdUnitIDFromUnitCode.Connection = clsConn.SQLConnection
		cmdUnitIDFromUnitCode.CommandText = _
		 "SELECT [UnitMasterTable].[UnitID] " & _
		 "FROM [UnitMasterTable] " & _
		 "WHERE ([UnitMasterTable].[SystemID] = @SystemID) " & _
		 "AND ([UnitMasterTable].[UnitCode] = @UnitCode);"
		With cmdUnitIDFromUnitCode.Parameters
			.Clear()
			.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int))
			' Unit codes are sent as VarChar of length 12.
			.Add(New SqlClient.SqlParameter("@UnitCode", SqlDbType.VarChar, 12))
		End With
	End Sub

	Private Sub CreateHoseCommand()
		cmdSelectHose.Connection = clsConn.SQLConnection
		'Get the TankID of a tank based on Hose Number and SystemID
		cmdSelectHose.CommandText = _
		 "SELECT [HoseCodeTable].[TankID] " & _
		   "FROM [HoseCodeTable] " & _
		   "WHERE ([HoseCodeTable].[SystemID] = @SystemID) " & _
		   "AND ([HoseCodeTable].[HoseNo] = @HoseNo);"

		With cmdSelectHose.Parameters
			.Clear()
			.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int))
			.Add(New SqlClient.SqlParameter("@HoseNo", SqlDbType.Int))
		End With

	End Sub

	Private Sub CreateTankCommand()
		cmdSelectTank.Connection = clsConn.SQLConnection
		cmdSelectTank.CommandText = _
		"SELECT [TankCodeTable].[TypeFluidID] " & _
		  "FROM [TankCodeTable] " & _
		  "WHERE ([TankCodeTable].[TankID] = @TankID);"
		With cmdSelectTank.Parameters
			.Clear()
			.Add(New SqlClient.SqlParameter("@TankID", SqlDbType.Int))
		End With

		cmdSelectTankID.Connection = clsConn.SQLConnection
		'Get TankID from ImportInterface for DataKey Systems fuel interface
		cmdSelectTankID.CommandText = _
		  "SELECT [TankCodeTable].[TankID] " & _
			"FROM [TankCodeTable] " & _
			"WHERE ([TankCodeTable].[TankCode] = @TankCode);"
		cmdSelectTankID.Parameters.Clear()
		' No size is given, so the parameter size comes from the value assigned.
		cmdSelectTankID.Parameters.Add(New SqlClient.SqlParameter("@TankCode", SqlDbType.VarChar))

		cmdTankCost.Connection = clsConn.SQLConnection
		cmdTankCost.CommandText = "Select [TankCodeTable].[FuelCost] From [TankCodeTable] " & _
		  "Where TankID = @TankID;"
		cmdTankCost.Parameters.Clear()
		cmdTankCost.Parameters.Add(New SqlClient.SqlParameter("@TankID", SqlDbType.Int))


	End Sub

	Private Sub CreateVendorCommands()
		'Get the VendorID from the VendorName
		cmdSelectVendor.Connection = clsConn.SQLConnection
		cmdSelectVendor.CommandText = _
		  "SELECT [VendorCodeTable].[VendorID] FROM [VendorCodeTable] " & _
		  "WHERE ([VendorCodeTable].[VendorCode] = @VendorCode);"

		With cmdSelectVendor.Parameters
			.Clear()
			.Add(New SqlClient.SqlParameter("@VendorCode", SqlDbType.VarChar))
		End With

		cmdInsertVendor.Connection = clsConn.SQLConnection
		' The batch inserts the new vendor code and then selects @@IDENTITY, so ExecuteScalar in
		' GetVendorRecord returns the new VendorID.
		cmdInsertVendor.CommandText = _
		  "INSERT INTO [VendorCodeTable] ([VendorCode]) " & _
		  "VALUES (@VendorCode); " & _
		  "Select @@Identity;"
		With cmdInsertVendor.Parameters
			.Clear()
			.Add(New SqlClient.SqlParameter("@VendorCode", SqlDbType.VarChar))
		End With

	End Sub

	Private Sub CreateGetRate()

		With cmdGetRate
			.Connection = clsConn.SQLConnection
			' Both ends of the rate period are inclusive.
			.CommandText = _
			"Select Rate From FuelRateTable " & _
			  "Where (TankID = @TankID) AND (StartDateTime <= @FuelDateTime) AND " & _
			  "(StopDateTime >= @FuelDateTime);"
			With .Parameters
				.Clear()
				.Add(New SqlClient.SqlParameter("@TankID", SqlDbType.Int, 4, "TankID"))
				.Add(New SqlClient.SqlParameter("@FuelDateTime", SqlDbType.DateTime, 8, "FuelDateTime"))
			End With
		End With
	End Sub

	Private Sub CreateGetEmployeeNO()

		With cmdEmployeeNo
			' No connection is set here; GetEmployeeNo assigns the connection and transaction
			' before each run.
			.CommandText = "SELECT EmployeeID From EmployeeMasterTable " & _
			  "Where (EmployeeMasterTable.SystemID = @SystemID) " & _
			  "AND (EmployeeNumber = @EmployeeNo);"
			With .Parameters
				.Clear()
				' Employee numbers are sent as VarChar of length 10, and employee codes below as
				' length 30.
				.Add(New SqlClient.SqlParameter("@EmployeeNo", SqlDbType.VarChar, 10, "EmployeeNumber"))
				.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
			End With
		End With
	End Sub

	Private Sub CreateGetEmployeeCode()
		With cmdEmployeeCode
			.CommandText = "SELECT EmployeeID From EmployeeMasterTable " & _
			  "Where (EmployeeMasterTable.SystemID = @SystemID) " & _
			  "AND (EmployeeCode = @EmployeeCode);"
			With .Parameters
				.Clear()
				.Add(New SqlClient.SqlParameter("@EmployeeCode", SqlDbType.VarChar, 30, "EmployeeCode"))
				.Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
			End With
		End With
	End Sub
#End Region

#Region " Functions And Subs For Implemented Class "


	'FUNCTIONS AND SUBROUTINES FOR BASE CODE CLASS
	'Here starts the fuel file processing
	Private Function GetFuelFile() As Boolean
		' The Using block disposes the dialog even though both branches return from inside it.
		Using OFDMain As New OpenFileDialog
		'Instantiates new object of type filedialog, used for opening files
		RaiseEvent UpdateProgressBar()

		'Set properties
		OFDMain.CheckFileExists = True
		OFDMain.CheckPathExists = True
		OFDMain.RestoreDirectory = True
		OFDMain.Multiselect = False
		OFDMain.Title = clsFormNames.SelectFile
		' On Cancel, strFullFileName keeps its old value and ImportFuelFile stops before any other
		' step.
		If OFDMain.ShowDialog() = DialogResult.OK Then
			strFullFileName = OFDMain.FileName
			Return True
		Else
			Return False
		End If
		End Using
	End Function
	Private Sub CreateFuelFile()
		Dim strTempFileName As String

		' File.Copy is called without overwrite, so an existing file at this path is deleted
		' first; otherwise the copy would throw.
		strTempFileName = strImportFilePath & strStandardFileName

		'The chosen file is already the standard file, so it is used in place
		If String.Compare(strTempFileName, strFullFileName, True) = 0 Then Exit Sub

		'Deletes current importfile from importfile directory if it is there
		If File.Exists(strTempFileName) Then DeleteFuelFile(strTempFileName)

		'Copy fuelfile into importfile directory
		File.Copy(strFullFileName, strImportFilePath & strStandardFileName)

	End Sub
	''' <summary>
	''' Only called for the target copy in the import folder, never for the chosen original.
	''' </summary>
	Private Sub DeleteFuelFile(ByVal strFileName As String)
		File.Delete(strFileName)
	End Sub
	Private Sub ParseFileName()
		Dim strTempName As String = Space(0)
		Dim iNameStart As Integer = 0
		Dim iLenName As Integer

		strTempName = strFullFileName
		iLenName = strTempName.Length
		' For "C:\Data\fuel.csv" (length 16) the last backslash is at 7, so the name starts at 8,
		' the name is "fuel.csv" and the path is Substring(0, 16 - 8) = "C:\Data\". With no
		' backslash, the start is 0, the name is the whole string and the path is empty.
		iNameStart = strTempName.LastIndexOf("\") + 1
		strImportFileName = strTempName.Substring(iNameStart)
		'The path runs up to and including the last "\"
		strImportFilePath = strTempName.Substring(0, (iLenName - (iLenName - iNameStart)))
	End Sub

#End Region

End Class
