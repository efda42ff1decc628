''' <summary>
''' Merges a duplicate department into the kept one. Every DepartmentID equal to intDelete becomes
''' intKeep, then the intDelete row is removed.
''' </summary>
Public Class DepartmentCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub DepartmentCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            ' An update that matches no rows changes nothing, so a department with no references
            ' goes straight to the delete.
            .CommandText = "Update EmployeeMasterTable Set EmployeeMasterTable.DepartmentID = " & intKeep & " Where EmployeeMasterTable.DepartmentID = " & intDelete & ";"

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
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.DepartmentID = " & intKeep & " Where FluidTicketEntryTable.DepartmentID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.DepartmentID = " & intKeep & " Where PostedFluidTicketTable.DepartmentID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.DepartmentID = " & intKeep & " Where UnitMasterTable.DepartmentID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()
        ' The delete runs last, only after all four updates have run. If one throws, the remaining
        ' steps are skipped and the department row stays.
        cmdSQL.CommandText = "Delete From DepartmentCodeTable  " & "Where DepartmentCodeTable.DepartmentID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
