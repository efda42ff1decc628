''' <summary>
''' On the inherited DeleteCode event, switches every unit with status intDelete to intKeep, then
''' deletes the intDelete status row.
''' </summary>
Public Class UnitStatusCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub UnitStatusCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.UnitStatusID = " & intKeep & " Where UnitMasterTable.UnitStatusID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()

        ' If intKeep equals intDelete, the update changes nothing and the status itself is still
        ' deleted.
        cmdSQL.CommandText = "Delete From UnitStatusCodeTable  " & "Where UnitStatusCodeTable.UnitStatusID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()

    End Sub

End Class
