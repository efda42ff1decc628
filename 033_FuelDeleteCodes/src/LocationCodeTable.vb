''' <summary>
''' Merges a duplicate location into the kept one across employees, units and both fuel ticket
''' tables, then deletes the location row.
''' </summary>
Public Class LocationCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub LocationCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            .CommandText = "Update EmployeeMasterTable Set EmployeeMasterTable.LocationID = " & intKeep & " Where EmployeeMasterTable.LocationID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.LocationID = " & intKeep & " Where UnitMasterTable.LocationID = " & intDelete & ";"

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
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.LocationID = " & intKeep & " Where FluidTicketEntryTable.LocationID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.LocationID = " & intKeep & " Where PostedFluidTicketTable.LocationID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        ' The delete runs only after all four updates succeed. An exception from any update skips
        ' the rest and leaves the location row in place; updates matching no rows change nothing.
        cmdSQL.CommandText = "Delete From LocationCodeTable  " & "Where LocationCodeTable.LocationID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
