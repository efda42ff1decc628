''' <summary>
''' Defines the SQL Server tables for user accounts and their per-item rights; it does no data
''' conversion, seeding or inserting. MakeTables creates SecurityCodeTable for user names and
''' passwords, four child tables that hold one flag row per named item for a user, and UserTable.
''' MakeTableConstraints then adds keys to each table and ties each child table's SecurityID back to
''' SecurityCodeTable. UserTable gets no constraints, and every remaining override is empty.
''' </summary>
Public Class clsSecurityCodeTable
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

        ' SecurityID is the identity key that the child tables refer to. UserName and Password
        ' default to empty, but the CHECK constraints added later reject empty values, so every
        ' insert must supply both.
        cmdSQL.CommandText = _
            "CREATE TABLE [SecurityCodeTable] " & _
            "([SecurityID]  [int] IDENTITY (1, 1) NOT NULL ," & _
            " [SystemID]  [int] NOT NULL DEFAULT 1 , " & _
            "[Password]  [nvarchar] (10) NOT NULL DEFAULT SPACE(0), " & _
            "[UserName] [nvarchar] (30) NOT NULL DEFAULT SPACE(0))"
        cmdSQL.ExecuteNonQuery()

        ' Granted and ReadOnly both default to 1, so a permission row inserted with only a user
        ' and an item is granted and read-only.
        cmdSQL.CommandText = _
            "CREATE TABLE [SecurityPermissionTable] " & _
            "([PermissionID] [int] IDENTITY (1, 1) NOT NULL ," & _
            " [SecurityID] [int] NOT NULL , " & _
            "[SecurityItem] [nvarchar] (40) NOT NULL DEFAULT SPACE(0), " & _
            "[Granted] [bit] NOT NULL DEFAULT 1, " & _
            "[ReadOnly] [bit] NOT NULL DEFAULT 1)"
        cmdSQL.ExecuteNonQuery()

        ' Reports, utilities and other items use the same shape as permissions, but without
        ' ReadOnly.
        cmdSQL.CommandText = _
            "CREATE TABLE [SecurityReportsTable] " & _
            "([ReportID] [int] IDENTITY (1, 1) NOT NULL ," & _
            " [SecurityID] [int] NOT NULL , " & _
            "[SecurityItem] [nvarchar] (40) NOT NULL DEFAULT SPACE(0), " & _
            "[Granted] [bit] NOT NULL DEFAULT 1 )"
        cmdSQL.ExecuteNonQuery()

        cmdSQL.CommandText = _
            "CREATE TABLE [SecurityUtilitiesTable] " & _
            "([UtilityID] [int] IDENTITY (1, 1) NOT NULL ," & _
            " [SecurityID] [int] NOT NULL , " & _
            "[SecurityItem] [nvarchar] (40) NOT NULL DEFAULT SPACE(0), " & _
            "[Granted] [bit] NOT NULL DEFAULT 1 )"
        cmdSQL.ExecuteNonQuery()

        cmdSQL.CommandText = _
            "CREATE TABLE [SecurityOtherTable] " & _
            "([OtherID] [int] IDENTITY (1, 1) NOT NULL ," & _
            " [SecurityID] [int] NOT NULL , " & _
            "[SecurityItem] [nvarchar] (40) NOT NULL DEFAULT SPACE(0), " & _
            "[Granted] [bit] NOT NULL DEFAULT 1 )"
        cmdSQL.ExecuteNonQuery()

        ' This SecurityID is the table's own identity and has no foreign key. When no workstation
        ' is supplied, HOST_NAME() fills it with the connecting client's workstation name.
        cmdSQL.CommandText = _
            "CREATE TABLE [UserTable] " & _
            "([SecurityID]  [int] IDENTITY (1, 1) NOT NULL, " & _
            "[Workstation] NCHAR(30)  NOT NULL DEFAULT HOST_NAME()  )"
        cmdSQL.ExecuteNonQuery()

    End Sub

    Protected Overrides Sub MakeTableConstraints()

        ' This statement must run before the child-table statements below, because their foreign
        ' keys need the primary key on SecurityCodeTable.SecurityID to exist. WITH NOCHECK skips
        ' validating existing rows, and the UNIQUE constraint stops two accounts from sharing a
        ' user name.
        cmdSQL.CommandText = _
            "ALTER TABLE [SecurityCodeTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_SecurityID] " & _
            "PRIMARY KEY ([SecurityID]) ON [PRIMARY], " & _
            "CONSTRAINT [FK_SecurityCodeTable_SystemControlTable] " & _
            "FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] " & _
            "([SystemID]), " & _
            "CONSTRAINT [IX_UserName] " & _
            "UNIQUE ([UserName]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_UserName] " & _
            "CHECK ([UserName] <> space(0)), " & _
            "CONSTRAINT [CK_Password] " & _
            "CHECK ([Password] <> space(0)) "
        cmdSQL.ExecuteNonQuery()

        ' The unique pair (SecurityID, SecurityItem) allows one row per user per item; for
        ' example, a second row for user 3 with the same item fails. A SecurityID of 0 or an empty
        ' item is rejected, and the user must exist in SecurityCodeTable.
        cmdSQL.CommandText = _
            "ALTER TABLE [SecurityPermissionTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_PermissionID] " & _
            "PRIMARY KEY ([PermissionID]) ON [PRIMARY], " & _
            "CONSTRAINT [IX_PermSecurityItem] " & _
            "UNIQUE ([SecurityID], [SecurityItem]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_PermSecurityID] " & _
            "CHECK ([SecurityID] <> 0), " & _
            "CONSTRAINT [CK_PermSecurityItem] " & _
            "CHECK ([SecurityItem] <> space(0)), " & _
            "CONSTRAINT [FK_SecurityCodeTable_SecurityPermissionTable] " & _
            "FOREIGN KEY ([SecurityID]) REFERENCES " & _
            "[SecurityCodeTable] ([SecurityID])"
        cmdSQL.ExecuteNonQuery()

        ' Same rules as permissions: one row per user and item, no SecurityID of 0, no empty item,
        ' and the user must exist in SecurityCodeTable.
        cmdSQL.CommandText = _
            "ALTER TABLE [SecurityReportsTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_ReportID] " & _
            "PRIMARY KEY ([ReportID]) ON [PRIMARY], " & _
            "CONSTRAINT [IX_RptSecurityItem] " & _
            "UNIQUE ([SecurityID], [SecurityItem]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_RptSecurityID] " & _
            "CHECK ([SecurityID] <> 0), " & _
            "CONSTRAINT [CK_RptSecurityItem] " & _
            "CHECK ([SecurityItem] <> space(0)), " & _
            "CONSTRAINT [FK_SecurityCodeTable_SecurityReportsTable] " & _
            "FOREIGN KEY ([SecurityID]) REFERENCES " & _
            "[SecurityCodeTable] ([SecurityID])"
        cmdSQL.ExecuteNonQuery()

        ' Utilities follow the same uniqueness, check and foreign-key rules as permissions.
        cmdSQL.CommandText = _
            "ALTER TABLE [SecurityUtilitiesTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_UtilityID] " & _
            "PRIMARY KEY ([UtilityID]) ON [PRIMARY], " & _
            "CONSTRAINT [IX_UtlSecurityItem] " & _
            "UNIQUE ([SecurityID], [SecurityItem]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_UtlSecurityID] " & _
            "CHECK ([SecurityID] <> 0), " & _
            "CONSTRAINT [CK_UtlSecurityItem] " & _
            "CHECK ([SecurityItem] <> space(0)), " & _
            "CONSTRAINT [FK_SecurityCodeTable_SecurityUtilitiesTable] " & _
            "FOREIGN KEY ([SecurityID]) REFERENCES " & _
            "[SecurityCodeTable] ([SecurityID])"
        cmdSQL.ExecuteNonQuery()

        ' Other items follow the same rules, which completes the four child tables tied to
        ' SecurityCodeTable.
        cmdSQL.CommandText = _
            "ALTER TABLE [SecurityOtherTable] WITH NOCHECK " & _
            "ADD CONSTRAINT [PK_OtherID] " & _
            "PRIMARY KEY ([OtherID]) ON [PRIMARY], " & _
            "CONSTRAINT [IX_OthSecurityItem] " & _
            "UNIQUE ([SecurityID], [SecurityItem]) ON [PRIMARY], " & _
            "CONSTRAINT [CK_OthSecurityID] " & _
            "CHECK ([SecurityID] <> 0), " & _
            "CONSTRAINT [CK_OthSecurityItem] " & _
            "CHECK ([SecurityItem] <> space(0)), " & _
            "CONSTRAINT [FK_SecurityCodeTable_SecurityOtherTable] " & _
            "FOREIGN KEY ([SecurityID]) REFERENCES " & _
            "[SecurityCodeTable] ([SecurityID])"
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
