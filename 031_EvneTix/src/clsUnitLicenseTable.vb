' Creates the SQL Server UnitLicenseTable and copies unit licenses into it from the Access
' UnitLicenseTable, linking each license to a unit, tax and license type. Those three codes are
' turned into IDs through RelatedRecordID, which adds inactive rows for codes it does not find, so
' the referenced tables must already exist. No placeholder row is written here, because
' InitializeTable only reports progress.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class clsUnitLicenseTable
    Inherits clsTableStandard

    Protected Overrides Sub ConvertTable()
        '/* Variables */
        Dim adtTemp As New OleDbDataAdapter
        Dim datTemp As New DataTable
        Dim drwTemp As DataRow

        cmdOLE.CommandText = "SELECT * FROM UnitLicenseTable Order By UnitCode;"
        adtTemp.SelectCommand = cmdOLE

        '/* What ever datasource was used needs to supply a true recordcount */
        adtTemp.Fill(datTemp)
        RecordCount = datTemp.Rows.Count + 2

        For Each drwTemp In datTemp.Rows
            With cmdSQL.Parameters
                .Item("@SystemID").Value =              SystemID
                ' "Unit" resolves through UnitMasterTable by UnitCode. "Tax" and "LicenseType"
                ' fall to the default case, giving TaxCodeTable and LicenseTypeCodeTable with
                ' their matching Code and ID columns. Null or empty codes give ID 1.
                .Item("@UnitID").Value =                 RelatedRecordID("Unit", drwTemp.Item("UnitCode"))
                .Item("@TaxID").Value =                 RelatedRecordID("Tax", drwTemp.Item("TaxCode"))
                .Item("@LicenseTypeID").Value =         RelatedRecordID("LicenseType", drwTemp.Item("LicenseTypeCode"))
                ' FormatText returns an empty string for null, so the NOT NULL text columns always
                ' receive a value.
                .Item("@Notes").Value =                 FormatText(drwTemp.Item("Notes"))
                .Item("@LicenseNumber").Value =         FormatText(drwTemp.Item("Number"))
                ' FormatDate sends DBNull for nulls, non-dates and dates outside 1900 to 2200,
                ' which the nullable column accepts. A valid date such as 2005-03-07 goes in as
                ' the text "2005-3-7".
                .Item("@ExpirationDate").Value =        FormatDate(drwTemp.Item("ExpirationDate"))
                ' FormatNumber gives 0 for a null or non-numeric amount.
                .Item("@Amount").Value =                FormatNumber(drwTemp.Item("Amount"))
            End With
            ' The unique key on UnitID, TaxID and LicenseTypeID drops repeats. Two rows for the
            ' same unit with null tax and license type codes both map to (unit, 1, 1), so
            ' ExecuteInsert skips the second.
            ExecuteInsert()
        Next

    End Sub
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
        cmdSQL.CommandText = "INSERT INTO UnitLicenseTable(SystemID, UnitID, TaxID, LicenseTypeID, Notes, LicenseNumber, ExpirationDate, Amount) VALUES (@SystemID, @UnitID, @TaxID, @LicenseTypeID, @Notes, @LicenseNumber, @ExpirationDate, @Amount); "

        With cmdSQL.Parameters
            .Add(New SqlParameter("@SystemID",          SqlDbType.Int, 4,     "SystemID"))
            .Add(New SqlParameter("@UnitID",            SqlDbType.Int, 4,    "UnitID"))
            .Add(New SqlParameter("@TaxID",             SqlDbType.Int, 4,    "TaxID"))
            .Add(New SqlParameter("@LicenseTypeID",      SqlDbType.Int,  4,     "LicenseTypeID"))
            .Add(New SqlParameter("@Notes",              SqlDbType.NVarChar, 100,  "Notes"))
            .Add(New SqlParameter("@LicenseNumber",      SqlDbType.NVarChar, 50,   "LicenseNumber"))
            .Add(New SqlParameter("@ExpirationDate",     SqlDbType.DateTime, 8,   "ExpirationDate"))
            .Add(New SqlParameter("@Amount",             SqlDbType.Decimal, 9,   "Amount"))
        End With
    End Sub
    Protected Overrides Sub CreateViews()
    End Sub
    Protected Overrides Sub InitializeTable()
        ' One progress step stands in for the placeholder insert that other tables make here.
        UpdateIndividualProgress()
    End Sub
    Protected Overrides Sub MakeTables()
        cmdSQL.CommandText = "CREATE TABLE [UnitLicenseTable] (" & _
                             "[UnitLicenseID] [int] IDENTITY (1, 1) NOT NULL , " & _
                             "[SystemID]  [int] NOT NULL DEFAULT 1 , " & _
                             "[UnitID] [int] NOT NULL DEFAULT 1, " & _
                             "[TaxID] [int] NOT NULL DEFAULT 1, " & _
                             "[LicenseTypeID] [int] NOT NULL DEFAULT 1, " & _
                             "[Notes] [nvarchar] (100) NOT NULL DEFAULT SPACE(0), " & _
                             "[LicenseNumber] [nvarchar] (50) NOT NULL DEFAULT SPACE(0), " & _
                             "[ExpirationDate] [DateTime] NULL DEFAULT NULL, " & _
                             "[Amount]  [decimal](18, 2) NOT NULL DEFAULT 0 " & _
                            ") ON [PRIMARY]"
        cmdSQL.ExecuteNonQuery()
        UpdateIndividualProgress()

    End Sub
    Protected Overrides Sub MakeTableConstraints()
        ' The primary key is declared nonclustered and no clustered index is made, so the table
        ' stays a heap. The foreign keys require SystemControlTable, UnitMasterTable, TaxCodeTable
        ' and LicenseTypeCodeTable to exist already.
        cmdSQL.CommandText = "ALTER TABLE [UnitLicenseTable] WITH NOCHECK ADD " & _
                            "CONSTRAINT [PK_UnitLicenseTable] PRIMARY KEY  NONCLUSTERED ([UnitLicenseID])  ON [PRIMARY] , " & _
                            "CONSTRAINT [FK_UnitLicenseTable_SystemControlTable] FOREIGN KEY ([SystemID]) REFERENCES [SystemControlTable] ([SystemID]), " & _
                            "CONSTRAINT [IX_UnitLicenseTable] UNIQUE  NONCLUSTERED ([UnitID], [TaxID], [LicenseTypeID])  ON [PRIMARY], " & _
                            " CONSTRAINT [FK_UnitLicenseTable_UnitMasterTable] FOREIGN KEY ([UnitID]) REFERENCES [UnitMasterTable] ([UnitID]), " & _
                            "CONSTRAINT [FK_UnitLicenseTable_TaxCodeTable] FOREIGN KEY ([TaxID]) REFERENCES [TaxCodeTable] ([TaxID]), " & _
                            "CONSTRAINT [FK_UnitLicenseTable_LicenseTypeCodeTable] FOREIGN KEY ([LicenseTypeID]) REFERENCES [LicenseTypeCodeTable] ([LicenseTypeID])"
        cmdSQL.ExecuteNonQuery()

        UpdateIndividualProgress()
    End Sub
End Class
