Imports System.Data.SqlClient

''' <summary>
''' The demo check of the sign-on. The demo runs for DemoPeriodDays from the day its database was
''' made: SystemControlTable.DBDate, which the database utility stamps when it builds the database
''' and nothing changes later. The earliest DBDate counts, so adding a company does not restart
''' the demo, and the server's clock is read, not this workstation's.
''' </summary>
Public Class ValidateDemoClass

    ''' <summary>
    ''' The length of the demo in days.
    ''' </summary>
    Public Const DemoPeriodDays As Integer = 30

    ''' <summary>
    ''' True while the demo period of the database on the open connection lasts. A database
    ''' without a company row has no start and is refused.
    ''' </summary>
    Public Function DemoIsValid(ByVal objSQLConnection As SqlConnection) As Boolean
        Dim cmdSQL As New SqlCommand
        Dim rdrSQL As SqlDataReader
        Dim bValid As Boolean = False

        cmdSQL.Connection = objSQLConnection
        cmdSQL.CommandText = "SELECT MIN(DBDate) AS DemoStart, GetDate() AS ServerDate FROM SystemControlTable;"
        rdrSQL = cmdSQL.ExecuteReader()
        If rdrSQL.Read() Then
            If Not IsDBNull(rdrSQL("DemoStart")) Then
                bValid = CDate(rdrSQL("ServerDate")) < CDate(rdrSQL("DemoStart")).AddDays(DemoPeriodDays)
            End If
        End If
        rdrSQL.Close()

        Return bValid
    End Function

End Class
