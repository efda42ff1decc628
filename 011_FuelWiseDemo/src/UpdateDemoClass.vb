Imports System.Data.SqlClient

''' <summary>
''' Runs after a good demo check, on the connection of the sign-on (SQLConnection). The demo
''' counts from SystemControlTable.DBDate (see ValidateDemoClass); UpdateDemo keeps every DBDate
''' no later than the server's today, so a start stamped while the clock ran ahead or a clock set
''' back can never move the end of the demo further out. It never moves a start later.
''' </summary>
Public Class UpdateDemoClass

    Private objSQLConnection As SqlConnection

    Public Property SQLConnection() As SqlConnection
        Get
            Return objSQLConnection
        End Get
        Set(ByVal value As SqlConnection)
            objSQLConnection = value
        End Set
    End Property

    Public Sub UpdateDemo()
        Dim cmdSQL As New SqlCommand

        cmdSQL.Connection = objSQLConnection
        cmdSQL.CommandText = "UPDATE SystemControlTable SET DBDate = GetDate() WHERE DBDate > GetDate();"
        cmdSQL.ExecuteNonQuery()
    End Sub

End Class
