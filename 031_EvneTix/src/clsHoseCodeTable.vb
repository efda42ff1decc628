''' <summary>
''' Defines the SQL Server table HoseCodeTable through the clsTableStandard overrides, all of which
''' run statements on the shared cmdSQL command. MakeTables creates three integer columns that each
''' default to 1, plus a unique clustered index. MakeTableConstraints then adds the primary key and
''' foreign keys to SystemControlTable and TankCodeTable, so both of those tables must already exist
''' with keys on SystemID and TankID. The conversion, seeding, insert and view overrides are empty,
''' so no rows are loaded here.
''' </summary>
Public Class clsHoseCodeTable
    Inherits clsTableStandard

#Region "ConvertTable"

#Region "Declarations"

#End Region

    Protected Overrides Sub ConvertTable()


    End Sub

#End Region

#Region "MakeTables"

#Region "Declarations"

#End Region

    Protected Overrides Sub MakeTables()

        cmdSQL.CommandText = _
            "CREATE TABLE [HoseCodeTable] " & _
            "([HoseNo]  [int] NOT NULL DEFAULT 1, " & _
            "[TankID]  [int] NOT NULL DEFAULT 1 , " & _
            "[SystemID]  [int] NOT NULL DEFAULT 1  )"
        cmdSQL.ExecuteNonQuery()

        ' Because this index is clustered, the primary key added later on HoseNo becomes
        ' nonclustered. The index rejects two rows that share the same tank, system and hose
        ' number.
        cmdSQL.CommandText = _
        "CREATE UNIQUE CLUSTERED INDEX [IX_HoseCodeTable_1] " & _
        "ON [HoseCodeTable] " & _
        "([TankID], [SystemID], [HoseNo]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()

    End Sub

    Protected Overrides Sub MakeTableConstraints()

        ' WITH NOCHECK skips validating rows already in the table when the keys are added.
        cmdSQL.CommandText = _
            "ALTER TABLE [HoseCodeTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_HoseCodeTable] " & _
            "PRIMARY KEY ([HoseNo]) ON [PRIMARY], " & _
            "CONSTRAINT [FK_HoseCodeTable_SystemControlTable] " & _
            "FOREIGN KEY ([SystemID]) REFERENCES " & _
            "[SystemControlTable] ([SystemID]), " & _
            "CONSTRAINT [FK_HoseCodeTable_TankCodeTable] " & _
            "FOREIGN KEY ([TankID]) REFERENCES " & _
            "[TankCodeTable] ([TankID]); "
        cmdSQL.ExecuteNonQuery()

    End Sub

#End Region

#Region "InitializeTable"

#Region "Declarations"

#End Region

    Protected Overrides Sub InitializeTable()


    End Sub

#End Region

#Region "CreateInsertCommands"

#Region "Declarations"

#End Region

    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")


    End Sub

#End Region

#Region "CreateViews"

#Region "Declarations"

#End Region

    Protected Overrides Sub CreateViews()


    End Sub

#End Region

End Class
