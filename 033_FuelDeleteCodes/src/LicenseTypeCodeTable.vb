''' <summary>
''' Runs on the inherited DeleteCode event, repointing every license row that holds intDelete to
''' intKeep through the shared cmdSQL command, then removing the intDelete code row.
''' </summary>
Public Class LicenseTypeCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub LicenseTypeCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            .CommandText = "Update EmployeeLicenseTable Set EmployeeLicenseTable.LicenseTypeID = " & intKeep & " Where EmployeeLicenseTable.LicenseTypeID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update UnitLicenseTable Set UnitLicenseTable.LicenseTypeID = " & intKeep & " Where UnitLicenseTable.LicenseTypeID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        ' The delete comes last, so no license row is left pointing at a removed type.
        cmdSQL.CommandText = "Delete From LicenseTypeCodeTable  " & "Where LicenseTypeCodeTable.LicenseTypeID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
