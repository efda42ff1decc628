''' <summary>
''' Creates the structure for the per-unit tracker rows that the unit screen inserts with each new
''' unit. Nothing is converted or seeded, so the data overrides are empty.
''' </summary>
Public Class clsTrackerMasterTable
Inherits clsTableStandard

    Protected Overrides Sub ConvertTable()
    End Sub
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
    End Sub
    Protected Overrides Sub CreateViews()
    End Sub
    Protected Overrides Sub InitializeTable()
    End Sub
    Protected Overrides Sub MakeTables()
        cmdSQL.CommandText = "CREATE TABLE [TrackerMasterTable] " & _
            "([UnitID] [int] NOT NULL, " & _
            "[SystemID]  [int] NOT NULL DEFAULT 1 ) ON [PRIMARY]"
        cmdSQL.ExecuteNonQuery()
    End Sub
    Protected Overrides Sub MakeTableConstraints()
        cmdSQL.CommandText = "ALTER TABLE [TrackerMasterTable] WITH NOCHECK ADD CONSTRAINT [PK_TrackerMasterTable] PRIMARY KEY  NONCLUSTERED ([UnitID])  ON [PRIMARY], " & _
            "CONSTRAINT [FK_TrackerMasterTable_SystemControlTable] FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), " & _
            "CONSTRAINT [FK_TrackerMasterTable_UnitMasterTable] FOREIGN KEY ([UnitID]) REFERENCES [UnitMasterTable] ([UnitID]) "
        cmdSQL.ExecuteNonQuery()
    End Sub
End Class
