''' <summary>
''' On the inherited DeleteCode event, moves units from manufacturer intDelete to intKeep, then
''' deletes the intDelete manufacturer row, reusing one cmdSQL for both statements.
''' </summary>
Public Class ManufacturerCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub ManufacturerCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.ManufacturerID = " & intKeep & " Where UnitMasterTable.ManufacturerID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()

        cmdSQL.CommandText = "Delete From ManufacturerCodeTable  " & "Where ManufacturerCodeTable.ManufacturerID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
