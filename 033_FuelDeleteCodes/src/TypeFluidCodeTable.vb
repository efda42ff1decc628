''' <summary>
''' Merges a duplicate fluid type across tanks, units and both fuel ticket tables, then removes the
''' intDelete row.
''' </summary>
Public Class TypeFluidCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub TypeFluidCodeTable_DeleteCode() Handles Me.DeleteCode

        With cmdSQL
            ' Tanks carry a TypeFluidID too. Leaving them would orphan the tank rows once this
            ' code is deleted.
            .CommandText = "Update TankCodeTable Set TankCodeTable.TypeFluidID = " & intKeep & " Where TankCodeTable.TypeFluidID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.TypeFluidID = " & intKeep & " Where UnitMasterTable.TypeFluidID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()
        '
        'The fluid ticket entry table and the posted fluid ticket table
        'will contain all history related to the fluid ticket.  Therefore
        'we are just going to update these tables incase they are accessed
        'for information. 
        '
        'NOTE:   WE ARE NOT ADJUSTING THE TANK BALANCES  NOR ARE WE ADJUSTING THE TAX AMOUNT
        '         WE WILL BE ADJUSTING THE ID OF THIS TABLE
        '
        With cmdSQL
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.TypeFluidID = " & intKeep & " Where FluidTicketEntryTable.TypeFluidID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.TypeFluidID = " & intKeep & " Where PostedFluidTicketTable.TypeFluidID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()

        ' Runs only after all four updates have succeeded.
        cmdSQL.CommandText = "Delete From TypeFluidCodeTable  " & "Where TypeFluidCodeTable.TypeFluidID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()

    End Sub
End Class
