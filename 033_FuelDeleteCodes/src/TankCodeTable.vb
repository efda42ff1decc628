''' <summary>
''' Merges a duplicate tank. Fuel tickets and hoses are repointed to intKeep, then the intDelete
''' tank row is removed.
''' </summary>
Public Class TankCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub TankCodeTable_DeleteCode() Handles Me.DeleteCode

        '
        'The fluid ticket entry table and the posted fluid ticket table
        'will contain all history related to the fluid ticket.  Therefore
        'we are just going to update these tables incase they are accessed
        'for information.  The vendor ID will not change. 
        '
        'NOTE:   WE ARE NOT ADJUSTING THE TANK BALANCES  WE ARE NOT ADJUSTING THE TANK BALANCES
        '        WE ARE ONLY CHANGING VALUES THAT ARE REFERENCE
        '
        With cmdSQL
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.TankID = " & intKeep & " Where FluidTicketEntryTable.TankID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()
        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.TankID = " & intKeep & " Where PostedFluidTicketTable.TankID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            ' Hoses must move too, or they would keep a TankID with no tank row once the delete
            ' below runs.
            .CommandText = "Update HoseCodeTable Set HoseCodeTable.TankID = " & intKeep & " Where HoseCodeTable.TankID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()


        ' Runs only after the three updates above have succeeded.
        cmdSQL.CommandText = "Delete From TankCodeTable  " & "Where TankCodeTable.TankID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()

    End Sub
End Class
