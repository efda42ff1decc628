Imports System.Data.SqlClient
''' <summary>
''' The one open connection of a signed-on user: the SqlConnection and its current transaction,
''' the sign-on to a company of the FuelWiseVB database, the licence flags and the user's
''' permissions. New does no I/O; OpenSQLConnection signs on.
''' </summary>
Public Class ConnectionClass

#Region "Declarations"
    ' Every company lives in this one database, as a row of SystemControlTable.
    Private Const conInitialCatalog As String = "FuelWiseVB"

    Private objSQLConnection As New SqlConnection
    Private objSQLTransaction As SqlTransaction
    Private objBuilder As New SqlConnectionStringBuilder

    ' Sign-on values
    Private strServerName As String = Space(0)
    Private strCompanyName As String = Space(0)
    Private strUserName As String = Space(0)
    Private strPassword As String = Space(0)
    Private bUseSQLServerSecurity As Boolean = False
    Private colCompanyNames As New Collections.Specialized.StringCollection

    ' Values of the signed-on company and user
    Private intUserID As Integer = 0
    Private intSystemID As Integer = 0
    Private bShowReminders As Boolean = False

    ' Licence flags
    Private bBasicSystem As Boolean = False
    Private bNetworkSystem As Boolean = False
    Private bMultiCompany As Boolean = False
    Private strFuelPumpKey As String = Space(0)

    ' Result of the last Check*Security call
    Private bGranted As Boolean = False
    Private bIsReadOnly As Boolean = False
#End Region

#Region "Sign On"
    ''' <summary>
    ''' Opens the connection to the FuelWiseVB database on ServerName and signs UserName on to the
    ''' company CompanyName (a SystemCode of SystemControlTable). Returns BadServerName when the
    ''' server cannot be reached, BadCompanyName (CompanyNames then holds the companies there),
    ''' BadUserName or BadPassword; NoError when signed on. Only these codes are returned, because
    ''' the login form takes any other value for success.
    ''' </summary>
    Public Function OpenSQLConnection() As ConnectionErrors
        Dim cmdSQL As New SqlCommand
        Dim rdrSQL As SqlDataReader
        Dim intUserCount As Integer
        Dim strStoredPassword As String = Space(0)

        ' A second sign-on with this class starts over on a new connection.
        DisposeSQLTransaction()
        objSQLConnection.Close()
        intUserID = 0
        intSystemID = 0
        bShowReminders = False

        objBuilder = New SqlConnectionStringBuilder
        objBuilder.DataSource = strServerName
        objBuilder.InitialCatalog = conInitialCatalog
        If bUseSQLServerSecurity Then
            objBuilder.IntegratedSecurity = False
            objBuilder.UserID = strUserName
            objBuilder.Password = strPassword
        Else
            objBuilder.IntegratedSecurity = True
        End If
        objBuilder.PersistSecurityInfo = True

        objSQLConnection = New SqlConnection(objBuilder.ConnectionString)
        Try
            objSQLConnection.Open()
        Catch ex As SqlException
            ' 18456: the server refused the SQL Server login, that is the user name or password.
            If ex.Number = 18456 Then Return ConnectionErrors.BadPassword
            Return ConnectionErrors.BadServerName
        End Try

        cmdSQL.Connection = objSQLConnection

        ' The company
        cmdSQL.CommandText = "SELECT SystemID, ShowReminders FROM SystemControlTable WHERE SystemCode = @SystemCode;"
        cmdSQL.Parameters.AddWithValue("@SystemCode", strCompanyName.Trim)
        rdrSQL = cmdSQL.ExecuteReader()
        If rdrSQL.Read() Then
            intSystemID = CInt(rdrSQL("SystemID"))
            bShowReminders = CBool(rdrSQL("ShowReminders"))
        End If
        rdrSQL.Close()

        If intSystemID = 0 Then
            colCompanyNames.Clear()
            cmdSQL.Parameters.Clear()
            cmdSQL.CommandText = "SELECT SystemCode FROM SystemControlTable ORDER BY SystemCode;"
            rdrSQL = cmdSQL.ExecuteReader()
            While rdrSQL.Read()
                colCompanyNames.Add(CStr(rdrSQL("SystemCode")))
            End While
            rdrSQL.Close()
            objSQLConnection.Close()
            Return ConnectionErrors.BadCompanyName
        End If

        ' The user. A company without users signs everybody on with UserID 0.
        cmdSQL.Parameters.Clear()
        cmdSQL.CommandText = "SELECT COUNT(*) FROM SecurityCodeTable WHERE SystemID = @SystemID;"
        cmdSQL.Parameters.AddWithValue("@SystemID", intSystemID)
        intUserCount = CInt(cmdSQL.ExecuteScalar())

        If intUserCount > 0 Then
            cmdSQL.CommandText = "SELECT SecurityID, Password FROM SecurityCodeTable WHERE SystemID = @SystemID AND UserName = @UserName;"
            cmdSQL.Parameters.AddWithValue("@UserName", strUserName.Trim.ToUpper)
            rdrSQL = cmdSQL.ExecuteReader()
            If rdrSQL.Read() Then
                intUserID = CInt(rdrSQL("SecurityID"))
                strStoredPassword = CStr(rdrSQL("Password"))
            End If
            rdrSQL.Close()

            If intUserID = 0 Then
                objSQLConnection.Close()
                Return ConnectionErrors.BadUserName
            End If
            ' Passwords are stored upper-case.
            If String.Compare(strStoredPassword.Trim, strPassword.Trim, True) <> 0 Then
                intUserID = 0
                objSQLConnection.Close()
                Return ConnectionErrors.BadPassword
            End If
        End If

        ' This workstation is signed on; the main window deletes the row when it closes.
        cmdSQL.Parameters.Clear()
        cmdSQL.CommandText = "INSERT INTO UserTable (Workstation) VALUES (HOST_NAME());"
        cmdSQL.ExecuteNonQuery()

        Return ConnectionErrors.NoError
    End Function
#End Region

#Region "Transactions"
    Public Sub CreateSQLTransaction()
        objSQLTransaction = objSQLConnection.BeginTransaction()
    End Sub

    ''' <summary>
    ''' The committed transaction stays in SQLTransaction until disposed (RecoverFuel disposes it
    ''' there); SqlCommand takes a completed transaction for none.
    ''' </summary>
    Public Sub CommitSQLTransaction()
        objSQLTransaction.Commit()
    End Sub

    ''' <summary>
    ''' Harmless when no transaction is open.
    ''' </summary>
    Public Sub RollBackTransaction()
        If Not IsNothing(objSQLTransaction) Then
            objSQLTransaction.Rollback()
            objSQLTransaction = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Harmless when no transaction is open; an open one is rolled back by Dispose.
    ''' </summary>
    Public Sub DisposeSQLTransaction()
        If Not IsNothing(objSQLTransaction) Then
            objSQLTransaction.Dispose()
            objSQLTransaction = Nothing
        End If
    End Sub
#End Region

#Region "Security"
    ''' <summary>
    ''' Table permission: sets Granted and IsReadOnly for the table named strItem.
    ''' </summary>
    Public Sub CheckPermisionSecurity(ByVal strItem As String)
        CheckSecurity("SELECT Granted, ReadOnly FROM SecurityPermissionTable WHERE SecurityID = @SecurityID AND SecurityItem = @SecurityItem;", strItem)
    End Sub

    Public Sub CheckReportSecurity(ByVal strItem As String)
        CheckSecurity("SELECT Granted FROM SecurityReportsTable WHERE SecurityID = @SecurityID AND SecurityItem = @SecurityItem;", strItem)
    End Sub

    Public Sub CheckUtilitiesSecurity(ByVal strItem As String)
        CheckSecurity("SELECT Granted FROM SecurityUtilitiesTable WHERE SecurityID = @SecurityID AND SecurityItem = @SecurityItem;", strItem)
    End Sub

    Public Sub CheckOtherSecurity(ByVal strItem As String)
        CheckSecurity("SELECT Granted FROM SecurityOtherTable WHERE SecurityID = @SecurityID AND SecurityItem = @SecurityItem;", strItem)
    End Sub

    ''' <summary>
    ''' Without users (UserID 0) everything is granted. A user has what his row grants; an item
    ''' without a row is refused.
    ''' </summary>
    Private Sub CheckSecurity(ByVal strSQL As String, ByVal strItem As String)
        Dim cmdSQL As New SqlCommand
        Dim rdrSQL As SqlDataReader

        bGranted = True
        bIsReadOnly = False
        If intUserID = 0 Then Exit Sub

        bGranted = False
        bIsReadOnly = True
        cmdSQL.Connection = objSQLConnection
        cmdSQL.Transaction = objSQLTransaction
        cmdSQL.CommandText = strSQL
        cmdSQL.Parameters.AddWithValue("@SecurityID", intUserID)
        cmdSQL.Parameters.AddWithValue("@SecurityItem", strItem)
        rdrSQL = cmdSQL.ExecuteReader()
        If rdrSQL.Read() Then
            bGranted = CBool(rdrSQL("Granted"))
            If rdrSQL.FieldCount > 1 Then
                bIsReadOnly = CBool(rdrSQL("ReadOnly"))
            Else
                bIsReadOnly = False
            End If
        End If
        rdrSQL.Close()
    End Sub

    Public ReadOnly Property Granted() As Boolean
        Get
            Return bGranted
        End Get
    End Property

    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return bIsReadOnly
        End Get
    End Property
#End Region

#Region "Connection Properties"
    ''' <summary>
    ''' The open connection after a good sign-on.
    ''' </summary>
    Public ReadOnly Property SQLConnection() As SqlConnection
        Get
            Return objSQLConnection
        End Get
    End Property

    ''' <summary>
    ''' The current or last committed transaction; Nothing after a rollback or DisposeSQLTransaction.
    ''' </summary>
    Public ReadOnly Property SQLTransaction() As SqlTransaction
        Get
            Return objSQLTransaction
        End Get
    End Property

    Public ReadOnly Property DataSource() As String
        Get
            Return objBuilder.DataSource
        End Get
    End Property

    Public ReadOnly Property InitialCatalog() As String
        Get
            Return objBuilder.InitialCatalog
        End Get
    End Property

    Public ReadOnly Property SQLUserID() As String
        Get
            Return objBuilder.UserID
        End Get
    End Property

    Public ReadOnly Property SQLPassword() As String
        Get
            Return objBuilder.Password
        End Get
    End Property

    Public ReadOnly Property IntegratedSecurity() As Boolean
        Get
            Return objBuilder.IntegratedSecurity
        End Get
    End Property
#End Region

#Region "Sign On Properties"
    Public Property ServerName() As String
        Get
            Return strServerName
        End Get
        Set(ByVal value As String)
            strServerName = value
        End Set
    End Property

    Public Property CompanyName() As String
        Get
            Return strCompanyName
        End Get
        Set(ByVal value As String)
            strCompanyName = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return strUserName
        End Get
        Set(ByVal value As String)
            strUserName = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return strPassword
        End Get
        Set(ByVal value As String)
            strPassword = value
        End Set
    End Property

    Public Property UseSQLServerSecurity() As Boolean
        Get
            Return bUseSQLServerSecurity
        End Get
        Set(ByVal value As Boolean)
            bUseSQLServerSecurity = value
        End Set
    End Property

    ''' <summary>
    ''' The company codes on the server, filled when the company was not found.
    ''' </summary>
    Public ReadOnly Property CompanyNames() As Collections.Specialized.StringCollection
        Get
            Return colCompanyNames
        End Get
    End Property

    ''' <summary>
    ''' SecurityID of the signed-on user; 0 when the company has no users.
    ''' </summary>
    Public ReadOnly Property UserID() As Integer
        Get
            Return intUserID
        End Get
    End Property

    Public ReadOnly Property SystemID() As Integer
        Get
            Return intSystemID
        End Get
    End Property

    Public ReadOnly Property ShowReminders() As Boolean
        Get
            Return bShowReminders
        End Get
    End Property
#End Region

#Region "Licence Properties"
    Public Property BasicSystem() As Boolean
        Get
            Return bBasicSystem
        End Get
        Set(ByVal value As Boolean)
            bBasicSystem = value
        End Set
    End Property

    Public Property NetworkSystem() As Boolean
        Get
            Return bNetworkSystem
        End Get
        Set(ByVal value As Boolean)
            bNetworkSystem = value
        End Set
    End Property

    Public Property MultiCompany() As Boolean
        Get
            Return bMultiCompany
        End Get
        Set(ByVal value As Boolean)
            bMultiCompany = value
        End Set
    End Property

    Public Property FuelPumpKey() As String
        Get
            Return strFuelPumpKey
        End Get
        Set(ByVal value As String)
            strFuelPumpKey = value
        End Set
    End Property
#End Region

End Class
