''' <summary>
''' Merges a duplicate tax code across both fuel ticket tables, employee and unit licences and
''' units, then removes the intDelete row.
''' </summary>
Public Class TaxCodeTable
    Inherits FuelDeleteCodes.DeleteCodesStd

    Private Sub TaxCodeTable_DeleteCode() Handles Me.DeleteCode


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
            .CommandText = "Update FluidTicketEntryTable Set FluidTicketEntryTable.TaxID = " & intKeep & " Where FluidTicketEntryTable.TaxID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()
        With cmdSQL
            .CommandText = "Update PostedFluidTicketTable Set PostedFluidTicketTable.TaxID = " & intKeep & " Where PostedFluidTicketTable.TaxID = " & intDelete & ";"

        End With
        cmdSQL.ExecuteNonQuery()


        With cmdSQL
            ' Licence and unit rows are repointed as well as tickets, so no record still holds the
            ' removed TaxID.
            .CommandText = "Update EmployeeLicenseTable Set EmployeeLicenseTable.TaxID = " & intKeep & " Where EmployeeLicenseTable.TaxID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()


        With cmdSQL
            .CommandText = "Update UnitLicenseTable Set UnitLicenseTable.TaxID = " & intKeep & " Where UnitLicenseTable.TaxID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()

        With cmdSQL
            .CommandText = "Update UnitMasterTable Set UnitMasterTable.TaxID = " & intKeep & " Where UnitMasterTable.TaxID = " & intDelete & ";"
        End With
        cmdSQL.ExecuteNonQuery()

        ' The tax row is deleted only after all five updates run. Any update that throws skips the
        ' rest and leaves the row in place.
        cmdSQL.CommandText = "Delete From TaxCodeTable  " & "Where TaxCodeTable.TaxID = " & intDelete & ";"
        cmdSQL.ExecuteNonQuery()


    End Sub
End Class
