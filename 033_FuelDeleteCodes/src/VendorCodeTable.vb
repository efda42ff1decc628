''' <summary>
''' Merges a duplicate vendor. The two fuel ticket tables are the only ones repointed before the
''' vendor row is deleted.
''' </summary>
Public Class VendorCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub VendorCodeTable_DeleteCode() Handles Me.DeleteCode
        '
        'The fluid ticket entry table and the posted fluid ticket table
        'will contain all history related to the fluid ticket.  Therefore
        'we are just going to update these tables incase they are accessed
        'for information.  The employee ID
        'could change if one employee was replaced by another and the data
        'was transferred from one record to another.  
        '
        'NOTE:   WE ARE NOT ADJUSTING THE TANK BALANCES  WE ARE NOT ADJUSTING THE TANK BALANCES
        '        WE ARE ONLY CHANGING VALUES THAT ARE REFERENCE
        '
        With cmdSQL
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.VendorID = " & intKeep & " Where FluidTicketEntryTable.VendorID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.VendorID = " & intKeep & " Where PostedFluidTicketTable.VendorID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        ' Removed last, so an update that throws leaves the vendor row in place.
        cmdSQL.CommandText = "Delete From VendorCodeTable  " & "Where VendorCodeTable.VendorID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()

    End Sub
End Class
