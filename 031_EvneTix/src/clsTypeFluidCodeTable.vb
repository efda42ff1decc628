' Creates the SQL Server TypeFluidCodeTable and copies fluid types into it from the Access
' TypeFluidTable, in the order set by ExecuteCreate and ExecuteConvert in the base class.
' RelatedRecordID looks up and creates these rows when it resolves tank fluids. For that reason
' codes are stored in the same FormatText form the lookup uses, and the placeholder row is meant
' to hold ID 1.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class clsTypeFluidCodeTable
    Inherits clsTableStandard

    Protected Overrides Sub ConvertTable()
        '/* Variables */
        Dim adtTemp As New OleDbDataAdapter
        Dim datTemp As New DataTable
        Dim drwTemp As DataRow

        cmdOLE.CommandText = "Select * From TypeFluidTable Order By TypeFluidCode"
        adtTemp.SelectCommand = cmdOLE

        '/* What ever datasource was used needs to supply a true recordcount */
        adtTemp.Fill(datTemp)
        RecordCount = datTemp.Rows.Count + 2

        For Each drwTemp In datTemp.Rows
            With cmdSQL.Parameters
                ' FormatText uppercases the code and turns quotes and semicolons into spaces, so
                ' "gas;oil" is stored as "GAS OIL", the same form RelatedRecordID searches with.
                ' If two source codes format alike, the second is skipped by ExecuteInsert as a
                ' duplicate.
                .Item("@TypeFluidCode").Value =             FormatText(drwTemp.Item("TypeFluidCode"))
                ' Category, unit and report flags are passed as read. A DBNull here is sent as an
                ' explicit NULL, which the NOT NULL columns reject instead of using their
                ' defaults, and ExecuteInsert rethrows that error.
                .Item("@FluidCategory").Value =             drwTemp.Item("FluidCategory")
                .Item("@Active").Value =                    1
                .Item("@UnitOfMeasure").Value =             drwTemp.Item("UnitOfMeasure")
                .Item("@FuelTaxReport").Value =             drwTemp.Item("FuelTaxReport")
                .Item("@FuelConsumptionReport").Value =     drwTemp.Item("FuelConsumptionReport")

            End With
            ExecuteInsert()

        Next

    End Sub
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
        cmdSQL.CommandText = "INSERT INTO TypeFluidCodeTable(TypeFluidCode, Active, FluidCategory, UnitOfMeasure, FuelTaxReport, FuelConsumptionReport) VALUES (@TypeFluidCode, @Active, @FluidCategory, @UnitOfMeasure, @FuelTaxReport, @FuelConsumptionReport); "
        With cmdSQL.Parameters
            .Add(New SqlParameter("@TypeFluidCode",          SqlDbType.NVarChar, 30,  "TypeFluidCode"))
            .Add(New SqlParameter("@Active",                 SqlDbType.Bit,  1,     "Active"))
            .Add(New SqlParameter("@FluidCategory",          SqlDbType.NVarChar, 20,  "FluidCategory"))
            .Add(New SqlParameter("@UnitOfMeasure",          SqlDbType.NVarChar, 20,  "UnitOfMeasure"))
            .Add(New SqlParameter("@FuelTaxReport",          SqlDbType.Bit,   1,    "FuelTaxReport"))
            .Add(New SqlParameter("@FuelConsumptionReport",  SqlDbType.Bit,   1,    "FuelConsumptionReport"))
        End With
    End Sub
    Protected Overrides Sub CreateViews()
    End Sub
    ''' <summary>
    ''' When this is the first insert into the new IDENTITY(1, 1) table, UNKNOWN receives
    ''' TypeFluidID 1. That is the ID RelatedRecordID falls back on and the default of
    ''' TankCodeTable.TypeFluidID. A second call is skipped as a duplicate code.
    ''' </summary>
    Protected Overrides Sub InitializeTable()
        With cmdSQL.Parameters
            .Item("@TypeFluidCode").Value =          "UNKNOWN"
            .Item("@FluidCategory").Value =          "UNKNOWN"
            .Item("@Active").Value =                 1
            .Item("@UnitOfMeasure").Value =          "GALLONS"
            .Item("@FuelTaxReport").Value =          1
            .Item("@FuelConsumptionReport").Value =  1
        End With
        ExecuteInsert()
    End Sub
    Protected Overrides Sub MakeTables()
        cmdSQL.CommandText = "CREATE TABLE [TypeFluidCodeTable] (" & _
                                "[TypeFluidID]  [int] IDENTITY (1, 1) NOT NULL , " & _
                                "[TypeFluidCode] [nvarchar] (30) NOT NULL, " & _
                                "[Active] [bit] NOT NULL DEFAULT 1, " & _
                                "[FluidCategory]  [nvarchar] (20) NOT NULL  DEFAULT 'FUEL', " & _
                                "[UnitOfMeasure]  [nvarchar] (20) NOT NULL  DEFAULT 'GALLONS', " & _
                            "[FuelTaxReport] [bit] NOT NULL DEFAULT 0, " & _
                            "[FuelConsumptionReport] [bit] NOT NULL DEFAULT 0 " & _
                        ")"


        ' RelatedRecordID adds codes with only TypeFluidCode and Active set, so its rows take
        ' these defaults: 'FUEL', 'GALLONS' and both report flags 0.
        cmdSQL.ExecuteNonQuery()

        cmdSQL.CommandText = "CREATE UNIQUE CLUSTERED INDEX [IX_TypeFluidCode_1] ON [TypeFluidCodeTable] ([TypeFluidCode]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()
        ' Table creation and the constraint step each report one progress step of their own.
        UpdateIndividualProgress()
    End Sub
    Protected Overrides Sub MakeTableConstraints()
        ' The primary key becomes nonclustered because the unique clustered index already exists.
        ' The CHECK rejects an empty code, which FormatText returns for a null source value.
        cmdSQL.CommandText = "ALTER TABLE [TypeFluidCodeTable] WITH NOCHECK ADD " & _
                            "CONSTRAINT [PK_TypeFluidID] PRIMARY KEY ([TypeFluidID]) ON [PRIMARY], " & _
                            "CONSTRAINT [IX_TypeFluidCode] UNIQUE ([TypeFluidCode]) ON [PRIMARY], " & _
                            "CONSTRAINT [CK_TypeFluidCode] CHECK ([TypeFluidCode] <> space(0))"

        cmdSQL.ExecuteNonQuery()
        UpdateIndividualProgress()
    End Sub

End Class
