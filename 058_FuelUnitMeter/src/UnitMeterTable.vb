' Describes unit meter rows and builds the query that loads them, joined to the unit master table
' for each unit's code and active flag. The constructor registers one sort order, two filters and
' three search types. GetSqlSelectCommand uses the current filter and search type to narrow the
' base select. The insert, update and delete overrides are empty, so data only flows from the
' database into the table.
Imports System.Data
Imports System.Data.SqlClient
Imports FuelStrings
Imports FuelStandardClass
Imports FuelConnection

Public Class UnitMeterTable : Inherits StandardClass
    Public Sub New()
        aSortOrders.Add(clsSortOrders.UnitID)
        aFilters.Add("ACTIVE")
        aFilters.Add("NO FILTER")

        aTypeSearches.Add("FIND FIRST")
        aTypeSearches.Add("EXACT")
        aTypeSearches.Add("CONTAINS")

    End Sub

    Protected Overrides Sub CreateDataTable()
        localDT = New DataTable
        localDT.TableName = "UnitMeterTable"

        ' Column names and types follow the select list. UnitCode and Active come from
        ' UnitMasterTable, not from the meter table.
        localDT.Columns.Add("UnitMeterID", Type.GetType("System.Int32"))
        localDT.Columns.Add("SystemID", Type.GetType("System.Int32"))
        localDT.Columns.Add("UnitID", Type.GetType("System.Int32"))
        localDT.Columns.Add("UnitCode", Type.GetType("System.String"))
        localDT.Columns.Add("Active", Type.GetType("System.Boolean"))
        localDT.Columns.Add("MeterNumber", Type.GetType("System.Int32"))
        localDT.Columns.Add("MeterType", Type.GetType("System.String"))
        localDT.Columns.Add("StartDate", Type.GetType("System.DateTime"))
        localDT.Columns.Add("StopDate", Type.GetType("System.DateTime"))
        localDT.Columns.Add("Description", Type.GetType("System.String"))
        localDT.Columns.Add("Reading", Type.GetType("System.Single"))
    End Sub

    Protected Overrides Function GetBasicSelectCommand() As String
        Dim result As String = Space(0)

        ' Top MaxRecords caps how many rows one query returns.
        result = "Select Top " & MaxRecords.ToString & " " & _
                 "UnitMeterTable.UnitMeterID, UnitMeterTable.SystemID, UnitMeterTable.UnitID, UnitMasterTable.UnitCode, " & _
                 "UnitMasterTable.Active, UnitMeterTable.MeterNumber, UnitMeterTable.MeterType, UnitMeterTable.StartDate, " & _
                 "UnitMeterTable.StopDate, UnitMeterTable.Description, UnitMeterTable.Reading " & _
                 "From UnitMeterTable "

        ' Because this is an inner join, meters whose UnitID has no matching master row are left
        ' out.
        result += "INNER JOIN UnitMasterTable ON " & _
                  "UnitMeterTable.UnitID = UnitMasterTable.UnitID "

        Return result
    End Function


    Protected Overrides Function GetSqlSelectCommand() As SqlCommand
        Dim cmd As New SqlCommand
        cmd.Connection = SQLConnection
        Dim sb As String

        sb = GetBasicSelectCommand()

        sb += " Where "
        ' Every query is limited to the current SystemID.
        sb += "(UnitMeterTable.SystemID = " & SystemID & ") AND "

        If Filter = "ACTIVE" Then
            sb += "(UnitMasterTable.Active = 1) AND "
        End If
        sb += "(UnitMasterTable.UnitCode "
        ' A Nothing Criteria becomes an empty string. With CONTAINS that gives '%%', and with FIND
        ' FIRST it gives >= '', so both match any non-null code.
        cmd.Parameters.AddWithValue("@Criteria", If(Criteria, String.Empty))
        Select Case TypeSearch
            Case "CONTAINS"
                sb += " Like '%' + @Criteria + '%') "
            Case "EXACT"
                sb += " = @Criteria) "
            ' FIND FIRST returns codes at or after the criteria in sort order. For example, the
            ' criteria "T1" matches "T1", "T2" and "V5", but not "S9".
            Case "FIND FIRST"
                sb += " >= @Criteria) "
        End Select

        ' Within each unit, the highest meter number comes first.
        sb += "Order By UnitMasterTable.UnitCode, UnitMeterTable.MeterNumber DESC;"
        cmd.CommandText = sb
        Return cmd
    End Function

    Protected Overrides Sub SqlDeleteCommand()
    End Sub

    Protected Overrides Sub SqlInsertCommand()
    End Sub

    Protected Overrides Sub SqlUpdateCommand()
    End Sub

End Class
