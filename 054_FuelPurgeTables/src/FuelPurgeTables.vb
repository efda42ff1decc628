Option Explicit On
Imports System.Data.SqlClient
Imports FuelConnection.ConnectionClass
Imports FuelStrings.FormNames
Imports FuelStrings.FormLabels
Imports FuelStrings.MessageText
Imports FuelStrings.ButtonLabels
Imports FuelStrings.ToolTips


Public Class PurgeStd
    Protected clsConn As FuelConnection.ConnectionClass
    Protected cmdSQL As SqlCommand
    Private clsFormLabels As New FuelStrings.FormLabels
    Private clsMessageText As New FuelStrings.MessageText
    Protected Event PurgeTable()      'Event is raised in the Child classes to delete the data individually from the tables
    Protected dPurgeDate As Date

    'This is event handler to open connection to server, attach command object for deleting.
    'Calling raise event PurgeTable to delete data from the tables. When complete the transaction is
    'commited and all of the data is deleted from the tables.
    'the PurgeTable even handler is linked to child classes like this: Handles MyBase.PurgeTable
    Public Sub ExecuteDelete()
        ' The whole purge runs in one transaction, so a failure in any table handler rolls back
        ' every delete made so far, and the success message only shows after the commit.
        Try
            clsConn.CreateSQLTransaction()
            ' A new command each run keeps parameters from piling up, since the handler adds
            ' @ReadingDate and @SystemID every time it runs.
            cmdSQL = New SqlCommand
            cmdSQL.Connection = clsConn.SQLConnection
            ' SqlClient refuses to run a command on a connection with a pending transaction unless
            ' the command is enlisted in it.
            cmdSQL.Transaction = clsConn.SQLTransaction
            ' This runs every subclass handler in turn. A plain PurgeStd has none, so it deletes
            ' nothing but still commits and reports success.
            RaiseEvent PurgeTable()
            clsConn.CommitSQLTransaction()
            MessageBox.Show(clsMessageText.PurgeSuccess, clsMessageText.MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            clsConn.RollBackTransaction()
            MessageBox.Show(ex.ToString, clsMessageText.MessageBoxTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    'Property:  Sets a copy of the connection class created in the calling form
    '           so that data does not have to be open and closed in every single purge class
    Public WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass
        Set(ByVal value As FuelConnection.ConnectionClass)
            clsConn = value
        End Set
    End Property

    'Property:  Sets the purge date entered by the user for the purge.
    Public WriteOnly Property PurgeDate() As Date
        Set(ByVal value As Date)
            dPurgeDate = value
        End Set
    End Property
End Class

Public Class PostedFluidTicketTable
    Inherits PurgeStd

    'Sets the command text for deleting the records. SqlParameters are created since
    'SQL Server 6.5 compatible syntax gets returned when the database is hosted in
    'SQL Server
    Private Sub PostedFluidTicketTable_PurgeTable() Handles MyBase.PurgeTable
        With cmdSQL
            ' The strict less-than keeps rows dated exactly on the cutoff, and only rows for the
            ' connection's current SystemID are removed.
            .CommandText = "Delete From PostedFluidTicketTable " & _
                           "Where (PostedFluidTicketTable.SystemID = @SystemID) " & _
                           "AND (PostedFluidTicketTable.ReadingDate < @ReadingDate);"
            .Parameters.Add(New SqlClient.SqlParameter("@ReadingDate", SqlDbType.DateTime, 8, "ReadingDate"))
            .Parameters.Item("@ReadingDate").Value = dPurgeDate
            .Parameters.AddWithValue("@SystemID", clsConn.SystemID)
        End With
        cmdSQL.ExecuteNonQuery()
    End Sub

End Class
