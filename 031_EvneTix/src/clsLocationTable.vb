''' <summary>
''' Copies location records from an OLE DB source into a SQL Server LocationCodeTable and defines
''' that table's schema. CreateInsertCommand puts the INSERT text and its named parameters on
''' cmdSQL. ConvertTable and InitializeTable only assign values to those parameters by name and call
''' ExecuteInsert, so CreateInsertCommand has to run before either of them. MakeTables builds the
''' columns and a unique clustered index on system and code. MakeTableConstraints adds the primary
''' key, the link to SystemControlTable and a check that the code is not empty.
''' </summary>
Public Class clsLocationTable
    Inherits clsTableStandard

#Region "ConvertTable"

#Region "Declarations"

#End Region

    Protected Overrides Sub ConvertTable()

        Dim cmdSelect As New OleDb.OleDbDataAdapter
        Dim drTemp As DataRow
        Dim dtTemp As New DataTable

        ' Source rows are read through cmdOLE in code order, so inserts happen in that order and
        ' the LocationID identity values follow it.
        cmdOLE.CommandText = _
            "Select * " & _
            "From LocationCodeTable " & _
            "Order By LocationCode"
        cmdSelect.SelectCommand = cmdOLE
        cmdSelect.Fill(dtTemp)

        ' RecordCount is set to two more than the source row count; for example, 25 source rows
        ' give 25 + 2 = 27.
        RecordCount = dtTemp.Rows.Count + 2

        ' Every row reuses the same parameter objects, and only their values change before each
        ' ExecuteInsert.
        For Each drTemp In dtTemp.Rows
            With cmdSQL.Parameters
                .Item("@SystemID").Value = SystemID
                .Item("@LocationCode").Value = FormatText(drTemp("LocationCode"))
                ' The company name is upper-cased after FormatText, so a source value of Acme is
                ' stored as ACME.
                .Item("@CompanyName").Value = UCase$(FormatText(drTemp("CompanyName")))
                .Item("@Address").Value = FormatText(drTemp("Address"))
                .Item("@PhoneNumber").Value = FormatText(drTemp("PhoneNumber"))
                .Item("@FaxNumber").Value = FormatText(drTemp("FaxNumber"))
                ' The source EMail field is never read, so every converted row gets an empty
                ' e-mail. City, State, PostalCode, Country and Active are not in the INSERT, so
                ' they take their column defaults of empty text and 1.
                .Item("@EMail").Value = Space(0)
                .Item("@Contact").Value = FormatText(drTemp("Contact"))
            End With
            ExecuteInsert()
        Next drTemp

    End Sub

#End Region

#Region "MakeTables"

#Region "Declarations"

#End Region

    Protected Overrides Sub MakeTables()

        ' LocationID is an identity that starts at 1 and steps by 1. Every text column except
        ' LocationCode defaults to an empty string, so an insert may leave those columns out.
        cmdSQL.CommandText = _
            "CREATE TABLE [LocationCodeTable] " & _
            "([LocationID]  [int] IDENTITY (1, 1) NOT NULL ," & _
            " [SystemID]  [int] NOT NULL DEFAULT 1 , " & _
            "[LocationCode] [nvarchar] (30) NOT NULL, " & _
            "[Active] [bit] NOT NULL DEFAULT 1, " & _
            "[CompanyName] [nvarchar] (40)  NOT NULL DEFAULT SPACE(0), " & _
            "[Address] [nvarchar] (120)  NOT NULL DEFAULT SPACE(0), " & _
            "[City] [nvarchar] (20) NOT NULL  DEFAULT SPACE(0), " & _
            "[State] [nvarchar] (4) NOT NULL  DEFAULT SPACE(0), " & _
            "[PostalCode] [nvarchar] (10) NOT NULL  DEFAULT SPACE(0), " & _
            "[Country] [nvarchar] (30) NOT NULL  DEFAULT SPACE(0), " & _
            "[PhoneNumber] [nvarchar] (14)  NOT NULL DEFAULT SPACE(0), " & _
            "[FaxNumber] [nvarchar] (14)  NOT NULL DEFAULT SPACE(0), " & _
            "[EMail] [nvarchar] (40)  NOT NULL DEFAULT SPACE(0), " & _
            "[Contact] [nvarchar] (40)  NOT NULL DEFAULT SPACE(0))"
        cmdSQL.ExecuteNonQuery()

        ' Any two rows with the same SystemID and LocationCode violate this index. That includes a
        ' converted row coded UNKNOWN and the row InitializeTable adds for the same system.
        cmdSQL.CommandText = _
        "CREATE UNIQUE CLUSTERED INDEX [IX_LocationCodeTable_1] " & _
        "ON [LocationCodeTable] " & _
        "([SystemID], [LocationCode]) ON [PRIMARY]; "
        cmdSQL.ExecuteNonQuery()

    End Sub

    Protected Overrides Sub MakeTableConstraints()

        ' WITH NOCHECK skips validating existing rows. The CHECK rejects an empty code, and
        ' because SQL Server ignores trailing spaces when comparing strings, a code made only of
        ' spaces is rejected too.
        cmdSQL.CommandText = _
            "ALTER TABLE [LocationCodeTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_LocationID] " & _
            "PRIMARY KEY ([LocationID]) ON [PRIMARY], " & _
            "CONSTRAINT [FK_LocationCodeTable_SystemControlTable] " & _
            "FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] " & _
            "([SystemID]), " & _
            "CONSTRAINT [CK_LocationCode] " & _
            "CHECK ([LocationCode] <> space(0))"
        cmdSQL.ExecuteNonQuery()

    End Sub

#End Region

#Region "InitializeTable"

#Region "Declarations"

#End Region

    ''' <summary>
    ''' Seeds one placeholder row with code UNKNOWN and empty text for the current SystemID, reusing
    ''' the parameters built by CreateInsertCommand.
    ''' </summary>
    Protected Overrides Sub InitializeTable()

        With cmdSQL.Parameters
            .Item("@SystemID").Value = SystemID
            .Item("@LocationCode").Value = "UNKNOWN"
            .Item("@CompanyName").Value = Space(0)
            .Item("@Address").Value = Space(0)
            .Item("@PhoneNumber").Value = Space(0)
            .Item("@FaxNumber").Value = Space(0)
            .Item("@EMail").Value = Space(0)
            .Item("@Contact").Value = Space(0)
        End With
        ExecuteInsert()

    End Sub

#End Region

#Region "CreateInsertCommands"

    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")

        cmdSQL.CommandText = _
            "INSERT INTO LocationCodeTable" & _
            "(SystemID, LocationCode, CompanyName, Address, " & _
            "PhoneNumber, FaxNumber, EMail, Contact) " & _
            "VALUES (@SystemID, @LocationCode, @CompanyName, @Address, " & _
            "@PhoneNumber, @FaxNumber, @EMail, @Contact); "

        ' Each parameter's type and size match its column in MakeTables; for example, @Address is
        ' NVarChar 120, like the Address column.
        With cmdSQL.Parameters
            .Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
            .Add(New SqlClient.SqlParameter("@LocationCode", SqlDbType.NVarChar, 30, "LocationCode"))
            .Add(New SqlClient.SqlParameter("@CompanyName", SqlDbType.NVarChar, 40, "CompanyName"))
            .Add(New SqlClient.SqlParameter("@Address", SqlDbType.NVarChar, 120, "Address"))
            .Add(New SqlClient.SqlParameter("@PhoneNumber", SqlDbType.NVarChar, 14, "PhoneNumber"))
            .Add(New SqlClient.SqlParameter("@FaxNumber", SqlDbType.NVarChar, 14, "FaxNumber"))
            .Add(New SqlClient.SqlParameter("@EMail", SqlDbType.NVarChar, 40, "EMail"))
            .Add(New SqlClient.SqlParameter("@Contact", SqlDbType.NVarChar, 40, "Contact"))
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
