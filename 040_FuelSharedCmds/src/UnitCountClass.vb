' Counts the unit rows that belong to ConnectionClass.SystemID, using the shared connection and
' transaction.
Imports Microsoft.VisualBasic

#Region "UnitMasterTable"

Public Class UnitCountClass
    Inherits FuelSharedCmds.SharedStandard

    Public Sub New()
        'Sets the SQL SELECT statement.
        Me.cmdSQL.CommandText = "Select Count(UnitID) as UnitCount From UnitMasterTable Where (SystemID = @SystemID);"

        'Adds parameters to the command object.
        Me.cmdSQL.Parameters.Add("@SystemID", SqlDbType.Int)
    End Sub

    Public Function GetUnitCount() As Integer
        Dim intValue As Object

        Me.cmdSQL.Connection = ConnectionClass.SQLConnection
        Me.cmdSQL.Transaction = ConnectionClass.SQLTransaction

        Me.cmdSQL.Parameters("@SystemID").Value = ConnectionClass.SystemID
        intValue = Me.cmdSQL.ExecuteScalar

        ' COUNT returns 0 rather than null for a system with no units, so the non-numeric branch
        ' only guards against an unexpected scalar.
        If IsNumeric(intValue) Then
            Return (intValue)
        Else
            Return (0)
        End If
    End Function


End Class

#End Region
