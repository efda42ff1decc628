Public Module modConstants
    'CONSTANTS
    Public Const conAppName As String = "FuelWiseVB" 'application id/name for storing connection string

    'for combo box source selections
    Public Const conServerSection As String = "ServerSettings"
    Public Const conDatabaseSection As String = "DatabaseSettings"
    Public Const conServerCount As String = "ServerCount" ' For server value name is numbered starting with 1: ServerName1, ServerName2 ...
    Public Const conServerName As String = "ServerName"
    Public Const conDatabaseName As String = "DatabaseName"
    Public Const conDatabaseCount As String = "DatabaseCount" ' For database value name is numbered starting with 1: DatabaseName1, DatabaseName2 ...
    ''' <summary>
    ''' Same text as conAppName, but a separate constant, so changing one leaves the other
    ''' unchanged.
    ''' </summary>
    Public Const conDBName As String = "FuelWiseVB"

    'for active options selection
    Public Const conActiveSection As String = "ActiveSettings"
    Public Const conActiveServerName As String = "ActiveServer"
    Public Const conActiveDatabaseName As String = "ActiveDatabase"
    'Used to track and organize the names of the tables in the system
    Enum MasterTableNames
        ''' <summary>
        ''' Members number from 0, so tFinalMasterTable is 6, the count of tables above it; new
        ''' tables go above the final member to keep that.
        ''' </summary>
        tLocationCodeTable
        tModelCodeTable
        tTypeFluidCodeTable
        tVendorCodeTable
        tEmployeeMasterTable
        tEmployeeLicenseTable
        tFinalMasterTable
    End Enum
    ''' <summary>
    ''' Same numbering here, so tFinalUnitTable is 3.
    ''' </summary>
    Enum UnitTableNames
        tUnitMasterTable
        tUnitLicenseTable
        tUnitMeterTable
        tFinalUnitTable
    End Enum
    ''' <summary>
    ''' tFinalBasicTableName is 5, one past the last table.
    ''' </summary>
    Enum BasicTableNames
        tDepartmentCodeTable
        tLicenseCodeTable
        tManufacturerCodeTable
        tTaxCodeTable
        tUnitStatusCodeTable
        tFinalBasicTableName
    End Enum
    ''' <summary>
    ''' tFinalSecurityTable is 2.
    ''' </summary>
    Enum SecurityTableNames
        tSystemControlTable
        tSecurityMasterTable
        tFinalSecurityTable
    End Enum
    ''' <summary>
    ''' tFinalFuelTable is 3.
    ''' </summary>
    Enum FuelTableNames
        tTankCodeTable
        tHoseCodeTable
        tFuelTicketTables
        tFinalFuelTable
    End Enum

    'Meter change out types
    Public Const constTranAdjustment As String = "ADJUSTMENT"  'this value in tTransactionMaster_New.txtVoidComment will
    'result in a service change when checking for meter rollover
    Public Const conUnknownCode As String = "UNKNOWN"  'placeholder code for any unknown code from employee master or basic tables
    Public Const conNone As String = "NONE"
End Module
