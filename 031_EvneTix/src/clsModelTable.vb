''' <summary>
''' Copies model codes from an OLE DB source into a SQL Server ModelCodeTable and defines that
''' table. CreateInsertCommand puts the INSERT and its four named parameters on cmdSQL. ConvertTable
''' and InitializeTable then only assign values to those parameters and call ExecuteInsert, so the
''' insert command must be created first. Only the code is taken from the source; every row gets
''' Active 1 and both MPG bounds set to 0.
''' </summary>
Public Class clsModelTable
    Inherits clsTableStandard

#Region "ConvertTable"

#Region "Declarations"

#End Region

    Protected Overrides Sub ConvertTable()

        Dim cmdSelect As New OleDb.OleDbDataAdapter
        Dim drTemp As DataRow
        Dim dtTemp As New DataTable

        ' Source rows are read through cmdOLE, sorted by model code.
        cmdOLE.CommandText = _
            "Select * " & _
            "From ModelCodeTable " & _
            "Order By ModelCode"
        cmdSelect.SelectCommand = cmdOLE
        cmdSelect.Fill(dtTemp)

        ' RecordCount is two more than the number of source rows; for example, 40 models give 42.
        RecordCount = dtTemp.Rows.Count + 2

        For Each drTemp In dtTemp.Rows
            With cmdSQL.Parameters
                ' Active, MinMPG and MaxMPG are set explicitly even though they match the column
                ' defaults, because the INSERT always lists all four columns.
                .Item("@ModelCode").Value = FormatText(drTemp("ModelCode"))
                .Item("@Active").Value = 1
                .Item("@MinMPG").Value = 0
                .Item("@MaxMPG").Value = 0
            End With
            ExecuteInsert()
        Next drTemp

    End Sub

#End Region

#Region "MakeTables"

#Region "Declarations"

#End Region

    Protected Overrides Sub MakeTables()

        cmdSQL.CommandText = _
            "CREATE TABLE [ModelCodeTable] " & _
            "([ModelID]  [int] IDENTITY (1, 1) NOT NULL ," & _
            " [ModelCode] [nvarchar] (60) NOT NULL, " & _
            "[Active] [bit] NOT NULL DEFAULT 1, " & _
            "[MinMPG] [int] NOT NULL DEFAULT 0, " & _
            "[MaxMPG] [int] NOT NULL DEFAULT 0)"
        cmdSQL.ExecuteNonQuery()

        ' The index is unique but not clustered, so duplicate model codes are rejected. With no
        ' clustered index present, the primary key added in MakeTableConstraints becomes the
        ' clustered one.
        cmdSQL.CommandText = _
            "CREATE UNIQUE INDEX [IX_ModelCodeTable_1] " & _
            "ON [ModelCodeTable] " & _
            "([ModelCode]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()

    End Sub

    Protected Overrides Sub MakeTableConstraints()

        ' There is no SystemID here, so a model code must be unique across all systems. The CHECK
        ' rejects a code that is empty or made only of spaces.
        cmdSQL.CommandText = _
            "ALTER TABLE [ModelCodeTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_ModelID] " & _
            "PRIMARY KEY ([ModelID]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_ModelCode] " & _
            "CHECK ([ModelCode] <> space(0))"
        cmdSQL.ExecuteNonQuery()

    End Sub

#End Region

#Region "InitializeTable"

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Adds the UNKNOWN placeholder row; a source row with the same code would break the unique
    ''' index.
    ''' </summary>
    Protected Overrides Sub InitializeTable()

        With cmdSQL.Parameters
            .Item("@ModelCode").Value = "UNKNOWN"
            .Item("@Active").Value = 1
            .Item("@MinMPG").Value = 0
            .Item("@MaxMPG").Value = 0
        End With
        ExecuteInsert()

    End Sub

#End Region

#Region "CreateInsertCommands"

#Region "Declarations"

#End Region

    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")

        cmdSQL.CommandText = _
            "INSERT INTO ModelCodeTable" & _
            "(ModelCode, Active, MinMPG, MaxMPG ) " & _
            "VALUES (@ModelCode, @Active, @MinMPG, @MaxMPG);"

        ' @Active is a Bit parameter, so the integer 1 assigned to it is sent as true.
        With cmdSQL.Parameters
            .Add(New SqlClient.SqlParameter("@ModelCode", SqlDbType.NVarChar, 60, "ModelCode"))
            .Add(New SqlClient.SqlParameter("@Active", SqlDbType.Bit, 1, "Active"))
            .Add(New SqlClient.SqlParameter("@MinMPG", SqlDbType.Int, 4, "MinMPG"))
            .Add(New SqlClient.SqlParameter("@MaxMPG", SqlDbType.Int, 4, "MaxMPG"))
        End With

    End Sub

#End Region

#Region "CreateViews"

#Region "Declarations"

#End Region

    Protected Overrides Sub CreateViews()


    End Sub

#End Region

End Class
