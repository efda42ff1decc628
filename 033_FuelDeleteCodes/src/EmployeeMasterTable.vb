''' <summary>
''' Merges a duplicate employee into the kept one, carrying over licences, fuel tickets and units,
''' then deletes the intDelete employee row.
''' </summary>
Public Class EmployeeMasterTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub EmployeeMasterTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            ' Licences are moved, not removed, so the kept employee may end up with two licence
            ' rows of the same type.
            .CommandText = "Update EmployeeLicenseTable Set EmployeeLicenseTable.EmployeeID = " & intKeep & " Where EmployeeLicenseTable.EmployeeID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        '
        'The fluid ticket entry table and the posted fluid ticket table
        'will contain all history related to the fluid ticket.  Therefore
        'we are just going to update these tables incase they are accessed
        'for information.  The vendor ID will not change. The employee ID
        'could change if one employee was replaced by another and the data
        'was transferred from one record to another.  
        '
        'NOTE:   WE ARE NOT ADJUSTING THE TANK BALANCES  WE ARE NOT ADJUSTING THE TANK BALANCES
        '        WE ARE ONLY CHANGING VALUES THAT ARE REFERENCE
        '
        With cmdSQL
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.EmployeeID = " & intKeep & " Where FluidTicketEntryTable.EmployeeID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.EmployeeID = " & intKeep & " Where PostedFluidTicketTable.EmployeeID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.EmployeeID = " & intKeep & " Where UnitMasterTable.EmployeeID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()
        ' Deleting last means the employee row only goes once all four updates have run; an update
        ' that throws skips the rest.
        cmdSQL.CommandText = "Delete From EmployeeMasterTable  " & "Where EmployeeMasterTable.EmployeeID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
