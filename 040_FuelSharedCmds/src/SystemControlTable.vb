' Loads the single control-table row for the system chosen in ConnectionClass.SystemID into
' private fields and exposes them as read-only properties. The constructor prepares the SELECT and
' its @SystemID parameter; GetSystemControlRecord then runs it through the inherited command,
' adapter and data table on ConnectionClass's shared connection and transaction. GetSystemID is a
' separate lookup from a system code to its ID that uses its own command, so it leaves the
' prepared SELECT untouched. Callers must call GetSystemControlRecord before reading the
' properties, or they see only the field initializers.
Imports Microsoft.VisualBasic
Imports System.Collections.Specialized

#Region "SystemControlTable"

Public Class SystemControlTable
    Inherits FuelSharedCmds.SharedStandard

    Private strSystemCodes As New StringCollection
    Private intSystemID As Integer = 0
    Private strSystemCode As String = Space(0)
    Private strCompanyName As String = Space(0)
    Private strAddress1 As String = Space(0)
    Private strAddress2 As String = Space(0)
    Private strAddress3 As String = Space(0)
    Private strPhoneNumber As String = Space(0)
    Private strFaxNumber As String = Space(0)
    Private strDBVersion As String = Space(0)
    ''' <summary>
    ''' Initial values only apply until GetSystemControlRecord runs; its not-found branch resets
    ''' most fields to different defaults, such as 14 compact days instead of 7.
    ''' </summary>
    Private intBackupDays As Integer = 3
    Private dLastBackupDate As System.DateTime = Now
    Private intCompactDays As Integer = 7
    Private dLastCompactDate As System.DateTime = Now
    Private bFuelOutsidePurchase As Boolean = False
    Private bFuelCostPerUnit As Boolean = False
    Private intFuelMaxMiles As Integer = 0
    Private intFuelMaxHours As Integer = 0
    Private intFuelMaxOther As Integer = 0
    Private strCountryCode As String = Space(0)
    Private bShowEmployeeLicenses As Boolean = False
    Private intEmployeeLicenseExpires As Integer = 30
    Private bShowReminders As Boolean = False
    Private bShowVehicleLicenses As Boolean = False
    Private intVehicleLicenseExpires As Integer = 30

    ''' <summary>
    ''' Returns True when a row for ConnectionClass.SystemID exists and its values have been copied
    ''' into the fields, and False when no row matched and the fields have been reset to fallback
    ''' values.
    ''' </summary>
    Public Function GetSystemControlRecord() As Boolean
        Dim bolValue As Boolean = True

        'Set the command objects Connection and Transaction properties.
        Me.cmdSQL.Connection = ConnectionClass.SQLConnection
        Me.cmdSQL.Transaction = ConnectionClass.SQLTransaction

        'Set the parameter value for the SystemID.
        Me.cmdSQL.Parameters("@SystemID").Value = ConnectionClass.SystemID
        ' The adapter is pointed at the prepared command on each call, because the same inherited
        ' adapter and data table serve the whole object.
        Me.sqlDA.SelectCommand = Me.cmdSQL

        ' Clearing first ensures that Rows(0) below comes from this query and not from an earlier
        ' fill.
        localDT.Clear()

        'Fill the datatable with values.
        Me.sqlDA.Fill(localDT)
        If localDT.Rows.Count > 0 Then
            'Get the values from the datatable
            With localDT.Rows(0)
                ' Except for the two dates, each column is assigned without a DBNull check, so
                ' those columns must hold values or the implicit conversion throws.
                intSystemID = .Item("SystemID")
                strSystemCode = .Item("SystemCode")
                strCompanyName = .Item("CompanyName")
                strAddress1 = .Item("Address1")
                strAddress2 = .Item("Address2")
                strAddress3 = .Item("Address3")
                strPhoneNumber = .Item("PhoneNumber")
                strFaxNumber = .Item("FaxNumber")
                strDBVersion = .Item("DBVersion")
                intBackupDays = .Item("BackupDays")
                If Not IsDBNull(.Item("LastBackupDate")) Then
                    dLastBackupDate = .Item("LastBackupDate")
                Else
                    ' A null date falls back to midnight on the first day of the current month;
                    ' the month is not zero-padded, so a March run builds "year-3-01", which
                    ' Convert.ToDateTime still parses.
                    dLastBackupDate = Convert.ToDateTime(Now.Year & "-" & Now.Month & "-01")
                End If
                If Not IsDBNull(.Item("LastCompactDate")) Then
                    dLastCompactDate = .Item("LastCompactDate")
                Else
                    dLastCompactDate = Convert.ToDateTime(Now.Year & "-" & Now.Month & "-01")
                End If
                intCompactDays = .Item("CompactDays")
                bFuelOutsidePurchase = .Item("FuelOutsidePurchase")
                bFuelCostPerUnit = .Item("FuelCostPerUnit")
                intFuelMaxMiles = .Item("FuelMaxMiles")
                intFuelMaxHours = .Item("FuelMaxHours")
                intFuelMaxOther = .Item("FuelMaxOther")
                strCountryCode = .Item("CountryCode")
                bShowEmployeeLicenses = .Item("ShowEmployeeLicenses")
                intEmployeeLicenseExpires = .Item("EmployeeLicenseExpires")
                bShowReminders = .Item("ShowReminders")
                bShowVehicleLicenses = .Item("ShowVehicleLicenses")
                intVehicleLicenseExpires = .Item("VehicleLicenseExpires")
                bolValue = True
            End With
        Else
            ' intSystemID is not reset in this branch, so it keeps the value from any earlier
            ' successful load.
            strSystemCode = Space(0)
            strCompanyName = Space(0)
            strAddress1 = Space(0)
            strAddress2 = Space(0)
            strAddress3 = Space(0)
            strPhoneNumber = Space(0)
            strFaxNumber = Space(0)
            strDBVersion = Space(0)
            intBackupDays = 3
            ' Assigning Nothing to a DateTime gives DateTime.MinValue, not a null date.
            dLastBackupDate = Nothing
            dLastCompactDate = Nothing
            intCompactDays = 14
            bFuelOutsidePurchase = False
            bFuelCostPerUnit = True
            intFuelMaxMiles = 0
            intFuelMaxHours = 0
            intFuelMaxOther = 0
            strCountryCode = Space(0)
            bShowEmployeeLicenses = True
            intEmployeeLicenseExpires = 0
            bShowReminders = True
            bShowVehicleLicenses = True
            intVehicleLicenseExpires = 0

            bolValue = False
        End If

        Return (bolValue)
    End Function

    ''' <summary>
    ''' Returns the SystemID for a system code, or 0 when no row matches or the value is not
    ''' numeric. ExecuteScalar returns Nothing when there is no row, and IsNumeric is False for
    ''' that, which produces the 0.
    ''' </summary>
    Public Function GetSystemID(ByVal strLocalSystemCode As String) As Integer
        Dim sqlCmd1 As New SqlClient.SqlCommand
        Dim objSystemID As Object
        Dim intValue As Integer

        sqlCmd1.Connection = ConnectionClass.SQLConnection
        sqlCmd1.Transaction = ConnectionClass.SQLTransaction
        sqlCmd1.CommandText = "Select SystemID From SystemControlTable Where SystemCode = @SystemCode;"
        ' A null code is sent as an empty string, so the parameter always carries a value.
        sqlCmd1.Parameters.AddWithValue("@SystemCode", If(strLocalSystemCode, String.Empty))
        objSystemID = sqlCmd1.ExecuteScalar
        If IsNumeric(objSystemID) Then
            intValue = objSystemID
        Else
            intValue = 0
        End If
        Return (intValue)
    End Function

    Public ReadOnly Property SystemCodeList() As StringCollection
        Get
            Return (strSystemCodes)
        End Get
    End Property
    Public ReadOnly Property SystemID() As Integer
        Get
            Return (intSystemID)
        End Get
    End Property
    Public ReadOnly Property SystemCode() As String
        Get
            Return (strSystemCode)
        End Get
    End Property
    Public ReadOnly Property CompanyName() As String
        Get
            Return (strCompanyName)
        End Get
    End Property
    Public ReadOnly Property Address1() As String
        Get
            Return (strAddress1)
        End Get
    End Property
    Public ReadOnly Property Address2() As String
        Get
            Return (strAddress2)
        End Get
    End Property
    Public ReadOnly Property Address3() As String
        Get
            Return (strAddress3)
        End Get
    End Property
    Public ReadOnly Property PhoneNumber() As String
        Get
            Return (strPhoneNumber)
        End Get
    End Property
    Public ReadOnly Property FaxNumber() As String
        Get
            Return (strFaxNumber)
        End Get
    End Property
    Public ReadOnly Property DBVersion() As String
        Get
            Return (strDBVersion)
        End Get
    End Property
    Public ReadOnly Property BackupDays() As Integer
        Get
            Return (intBackupDays)
        End Get
    End Property
    Public ReadOnly Property LastBackupDate() As Date
        Get
            Return (dLastBackupDate)
        End Get
    End Property
    Public ReadOnly Property CompactDays() As Integer
        Get
            Return (intCompactDays)
        End Get
    End Property
    Public ReadOnly Property LastCompactDate() As Date
        Get
            Return (dLastCompactDate)
        End Get
    End Property
    Public ReadOnly Property FuelOutsidePurchase() As Boolean
        Get
            Return (bFuelOutsidePurchase)
        End Get
    End Property
    Public ReadOnly Property FuelCostPerUnit() As Boolean
        Get
            Return (bFuelCostPerUnit)
        End Get
    End Property
    Public ReadOnly Property FuelMaxMiles() As Integer
        Get
            Return (intFuelMaxMiles)
        End Get
    End Property
    Public ReadOnly Property FuelMaxHours() As Integer
        Get
            Return (intFuelMaxHours)
        End Get
    End Property
    Public ReadOnly Property FuelMaxOther() As Integer
        Get
            Return (intFuelMaxOther)
        End Get
    End Property
    Public ReadOnly Property CountryCode() As String
        Get
            Return (strCountryCode)
        End Get
    End Property
    Public ReadOnly Property ShowEmployeeLicenses() As Boolean
        Get
            Return (bShowEmployeeLicenses)
        End Get
    End Property
    Public ReadOnly Property EmployeeLicenseExpires() As Integer
        Get
            Return (intEmployeeLicenseExpires)
        End Get
    End Property
    Public ReadOnly Property ShowReminders() As Boolean
        Get
            Return (bShowReminders)
        End Get
    End Property
    Public ReadOnly Property ShowVehicleLicenses() As Boolean
        Get
            Return (bShowVehicleLicenses)
        End Get
    End Property
    Public ReadOnly Property VehicleLicenseExpires() As Integer
        Get
            Return (intVehicleLicenseExpires)
        End Get
    End Property
    Public Sub New()
        'Sets the SQL SELECT statement.
        Me.cmdSQL.CommandText = "SELECT [SystemControlTable].* FROM [SystemControlTable] Where [SystemControlTable].[SystemID] = @SystemID;"

        'Adds parameters to the command object.
        Me.cmdSQL.Parameters.Add(New System.Data.SqlClient.SqlParameter("@SystemID", SqlDbType.Int))
    End Sub

End Class

#End Region
