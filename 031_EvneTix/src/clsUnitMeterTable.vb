''' <summary>
''' Creates an empty UnitMeterTable that records numbered meters per unit, with start and stop
''' dates, a description and a reading. Conversion, insert, view and seed steps are empty, so no
''' rows are added here. MakeTables builds the table with an identity UnitMeterID. StartDate and
''' StopDate have no default, so every insert must supply them. MakeTableConstraints adds a
''' nonclustered primary key and limits MeterType to ODOMETER, HOUR METER, OTHER METER or FUEL
''' METER. It also links UnitID to UnitMasterTable, which must already exist when it runs.
''' </summary>
Public Class clsUnitMeterTable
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
        cmdSQL.CommandText = "CREATE TABLE [UnitMeterTable] " & _
            "([UnitMeterID] [int] IDENTITY (1, 1) NOT NULL , " & _
            "[SystemID]  [int] NOT NULL DEFAULT 1 , " & _
            "[UnitID] [int] NOT NULL DEFAULT 1, " & _
            "[MeterNumber] [int] NOT NULL DEFAULT 1, " & _
            "[MeterType] [nvarchar] (11) NOT NULL DEFAULT 'ODOMETER', " & _
            "[StartDate] [DateTime] NOT NULL, " & _
            "[StopDate] [DateTime] NOT NULL, " & _
            "[Description] [nvarchar] (60) NOT NULL DEFAULT SPACE(0) , " & _
            "[Reading] [decimal](18, 1) NOT NULL DEFAULT 0 ) ON [PRIMARY]"
        cmdSQL.ExecuteNonQuery()
    End Sub
    Protected Overrides Sub MakeTableConstraints()
        cmdSQL.CommandText = "ALTER TABLE [UnitMeterTable] WITH NOCHECK ADD CONSTRAINT [PK_UnitMeterTable] PRIMARY KEY  NONCLUSTERED ([UnitMeterID])  ON [PRIMARY], " & _
            "CONSTRAINT [FK_UnitMeterTable_SystemControlTable] FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), " & _
            "CONSTRAINT [CK_UnitMeterTable] CHECK ([MeterType] = 'ODOMETER' or [MeterType] = 'HOUR METER' or [MeterType] = 'OTHER METER' or [MeterType] = 'FUEL METER'), " & _
            "CONSTRAINT [FK_UnitMeterTable_UnitMasterTable] FOREIGN KEY ([UnitID]) REFERENCES [UnitMasterTable] ([UnitID]) "
        cmdSQL.ExecuteNonQuery()
    End Sub
End Class
