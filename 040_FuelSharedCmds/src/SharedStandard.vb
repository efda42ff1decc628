' Base class for derived command classes. It holds the connection object that subclasses read for
' their connection and transaction, plus protected command, adapter and table fields.
Imports System.Data.SqlClient
Public MustInherit Class SharedStandard
    Private clsConn As FuelConnection.ConnectionClass
    Protected cmdSQL As New SqlCommand
    Protected sqlDA As New SqlDataAdapter
    Protected localDT As New DataTable

    Public Property ConnectionClass() As FuelConnection.ConnectionClass
        Get
            ConnectionClass = clsConn
        End Get
        Set(ByVal value As FuelConnection.ConnectionClass)
            clsConn = value
        End Set
    End Property
End Class
