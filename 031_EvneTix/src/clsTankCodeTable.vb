' Migrates tank codes into the SQL Server TankCodeTable, either by creating the table or by
' copying rows from the Access TankCodeTable. ExecuteConvert in the base class calls
' CreateInsertCommand, then InitializeTable, then ConvertTable. All inserts reuse the single
' inherited cmdSQL, whose parameters exist only after CreateInsertCommand has run. Fluid types are
' resolved through RelatedRecordID, so TypeFluidCodeTable must already exist and hold its UNKNOWN
' row.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class clsTankCodeTable
    Inherits clsTableStandard

    Dim cmdInventory As New SqlCommand
    Dim cmdSelect As New SqlCommand

    Protected Overrides Sub ConvertTable()
        '/* Variables */
        Dim adtTemp As New OleDbDataAdapter
        Dim datTemp As New DataTable
        Dim drwTemp As DataRow
        Dim intInserted As Integer = 0

        cmdOLE.CommandText = "Select * From TankCodeTable Order By TankCode"
        adtTemp.SelectCommand = cmdOLE

        '/* What ever datasource was used needs to supply a true recordcount */
        adtTemp.Fill(datTemp)
        ' The progress maximum is set two above the source row count, so 10 Access rows give a
        ' maximum of 12. Setting RecordCount also raises MaxRecordsChanged.
        RecordCount = datTemp.Rows.Count + 2

        For Each drwTemp In datTemp.Rows
            With cmdSQL.Parameters
                ' Each row overwrites the values of the parameters made in CreateInsertCommand.
                ' TankCode is copied as read, without FormatText.
                .Item("@SystemID").Value =                 SystemID
                .Item("@TankCode").Value =                 drwTemp.Item("TankCode")
                .Item("@Active").Value =                   1
                ' A null or empty fluid code gives ID 1. A code not yet present is added to
                ' TypeFluidCodeTable with Active 0, and its new ID is used, so the foreign key
                ' from MakeTableConstraints still holds.
                .Item("@TypeFluidID").Value =              RelatedRecordID("TypeFluid", drwTemp.Item("TypeFluidCode"))
                .Item("@QtyOnHand").Value =                drwTemp.Item("Quantity")
                .Item("@FuelCost").Value =                 drwTemp.Item("Cost")
            End With
            ' A tank code already present for the same SystemID breaks the unique index.
            ' ExecuteInsert skips that row and still reports one progress step.
            ExecuteInsert()
        Next

    End Sub
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
        cmdSQL.CommandText = "INSERT INTO TankCodeTable(SystemID, TankCode, Active, TypeFluidID, QtyOnHand, FuelCost) VALUES (@SystemID, @TankCode, @Active, @TypeFluidID, @QtyOnHand, @FuelCost); "

        With cmdSQL.Parameters
            .Add(New SqlParameter("@SystemID",              SqlDbType.Int, 4,   "SystemID"))
            .Add(New SqlParameter("@TankCode",              SqlDbType.NVarChar, 30,   "TankCode"))
            .Add(New SqlParameter("@Active",                SqlDbType.Bit,  1,    "Active"))
            .Add(New SqlParameter("@TypeFluidID",           SqlDbType.Int,  4,    "TypeFluidID"))
            ' Precision 18 and scale 3 match the decimal(18, 3) columns made in MakeTables.
            .Add(New SqlParameter("@QtyOnHand",             SqlDbType.Decimal,  9,    ParameterDirection.Input, False, 18, 3, "QtyOnHand", DataRowVersion.Current, Nothing))
            .Add(New SqlParameter("@FuelCost",              SqlDbType.Decimal,  9,    ParameterDirection.Input, False, 18, 3, "FuelCost", DataRowVersion.Current, Nothing))
        End With

        cmdSelect.Connection = SQLConnection
        cmdInventory.Connection = SQLConnection
    End Sub
    Protected Overrides Sub CreateViews()
    End Sub
    ''' <summary>
    ''' Writes the placeholder UNKNOWN tank, pointing at fluid type 1. If that row already exists
    ''' for this SystemID, the insert is skipped as a duplicate.
    ''' </summary>
    Protected Overrides Sub InitializeTable()
        With cmdSQL.Parameters
            .Item("@SystemID").Value =              SystemID
            .Item("@TankCode").Value =              "UNKNOWN"
            .Item("@Active").Value =                1
            .Item("@TypeFluidID").Value =           1
            .Item("@QtyOnHand").Value =             0
            .Item("@FuelCost").Value =              0
        End With
        ExecuteInsert()
    End Sub
    Protected Overrides Sub MakeTables()
        cmdSQL.CommandText = "CREATE TABLE [TankCodeTable] (" & _
                                "[TankID]  [int] IDENTITY (1, 1) NOT NULL , " & _
                                "[SystemID]  [int] NOT NULL DEFAULT 1 , " & _
                                "[TankCode] [nvarchar] (30) NOT NULL, " & _
                                "[Active] [bit] NOT NULL DEFAULT 1, " & _
                                "[TypeFluidID]  [int] NOT NULL DEFAULT 1, " & _
                                "[QtyOnHand] [decimal](18, 3) NOT NULL DEFAULT 0,  " & _
                                "[FuelCost] [decimal](18, 3) NOT NULL DEFAULT 0  " & _
                            ")"
        cmdSQL.ExecuteNonQuery()

        ' The clustered index is made before MakeTableConstraints adds the primary key, so SQL
        ' Server creates the key on TankID as nonclustered.
        cmdSQL.CommandText = "CREATE UNIQUE CLUSTERED INDEX [IX_TankCodeTable_1] ON [TankCodeTable] ([SystemID], [TankCode]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()
    End Sub
    Protected Overrides Sub MakeTableConstraints()
        ' WITH NOCHECK skips validating rows already in the table. SystemControlTable and
        ' TypeFluidCodeTable must exist before this runs, and the CHECK rejects an empty tank
        ' code.
        cmdSQL.CommandText = "ALTER TABLE [TankCodeTable] WITH NOCHECK ADD " & _
                            "CONSTRAINT [PK_TankID] PRIMARY KEY ([TankID]) ON [PRIMARY], " & _
                            "CONSTRAINT [FK_TankCodeTable_SystemControlTable] FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), " & _
                            "CONSTRAINT [CK_TankCode] CHECK ([TankCode] <> space(0)), " & _
                            "CONSTRAINT [FK_TankCodeTable_TypeFluidCodeTable] FOREIGN KEY ([TypeFluidID]) REFERENCES [TypeFluidCodeTable] ([TypeFluidID]) "
        cmdSQL.ExecuteNonQuery()
    End Sub
End Class
