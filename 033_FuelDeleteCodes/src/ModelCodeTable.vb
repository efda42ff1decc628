''' <summary>
''' Handles the inherited DeleteCode event by reassigning units from model intDelete to intKeep and
''' then deleting model intDelete.
''' </summary>
Public Class ModelCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub ModelCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.ModelID = " & intKeep & " Where UnitMasterTable.ModelID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        ' Runs after the update, so no unit keeps the removed ID.
        cmdSQL.CommandText = "Delete From ModelCodeTable  " & "Where ModelCodeTable.ModelID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
