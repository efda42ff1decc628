' Runs a code deletion as a single database transaction; handlers of the protected DeleteCode
' event do the table-specific work. Callers set ConnectionClass, CodeToDelete and CodeToKeep, then
' call ExecuteDelete.
Imports FuelConnection
Imports FuelStrings
Imports System.Data.SqlClient

Public Class DeleteCodesStd
    Protected clsConn As ConnectionClass
    ''' <summary>
    ''' Shared with the DeleteCode handlers, which get it already bound to the open connection and
    ''' transaction.
    ''' </summary>
    Protected cmdSQL As New SqlCommand
    Private clsMessageText As New MessageText

    Protected Event DeleteCode()

    Protected intDelete As Integer = 0
    Protected intKeep As Integer = 0

    Public Sub ExecuteDelete()
        Try
            clsConn.CreateSQLTransaction()

            cmdSQL.Connection = clsConn.SQLConnection
            cmdSQL.Transaction = clsConn.SQLTransaction

            ' Commit happens only if no handler throws; any exception rolls everything back and
            ' shows the full exception text.
            RaiseEvent DeleteCode()

            clsConn.CommitSQLTransaction()
        Catch ex As Exception
            clsConn.RollBackTransaction()
            MessageBox.Show(ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public WriteOnly Property ConnectionClass() As ConnectionClass
        Set(ByVal vNewValue As ConnectionClass)
            clsConn = vNewValue
        End Set
    End Property

    Public WriteOnly Property CodeToKeep() As Integer
        Set(ByVal vNewValue As Integer)
            intKeep = vNewValue
        End Set
    End Property

    Public WriteOnly Property CodeToDelete() As Integer
        Set(ByVal vNewValue As Integer)
            intDelete = vNewValue
        End Set
    End Property
End Class
