''' <summary>
''' Copies employee license rows from an OLE DB source into a SQL Server EmployeeLicenseTable, and
''' builds that table, its unique index and its keys. CreateInsertCommand sets the INSERT text and
''' adds the named parameters once. ConvertTable then reads every source row, fills those same
''' parameters by name and calls ExecuteInsert for each row, so the insert command has to be built
''' before conversion runs. MakeTables creates the table and index, and MakeTableConstraints adds
''' the primary and foreign keys.
''' </summary>
Public Class clsEmployeeLicenseTable
   Inherits clsTableStandard

   Protected Overrides Sub ConvertTable()
      Dim daOLE As New OleDb.OleDbDataAdapter
      Dim drOLE As DataRow
      Dim dtOLE As New DataTable

      ' All source rows are loaded into the DataTable before any insert, sorted by employee code.
      cmdOLE.CommandText = "Select * From EmployeeLicenseTable Order By EmployeeCode"
      daOLE.SelectCommand = cmdOLE

      daOLE.Fill(dtOLE)

      RecordCount = dtOLE.Rows.Count + 2

      For Each drOLE In dtOLE.Rows
         With cmdSQL.Parameters
            .Item("@SystemID").Value = SystemID
            ' Each ID column gets RelatedRecordID's result for the source row's code field, with
            ' Employee, Tax and LicenseType as the first argument.
            .Item("@EmployeeID").Value = RelatedRecordID("Employee", drOLE!EmployeeCode)
            .Item("@LicenseNumber").Value = FormatText(drOLE!Number)
            .Item("@TaxID").Value = RelatedRecordID("Tax", drOLE!TaxCode)
            .Item("@LicenseTypeID").Value = RelatedRecordID("LicenseType", drOLE!LicenseTypeCode)
            .Item("@Comments").Value = FormatText(drOLE!Comments)
            .Item("@Issued").Value = FormatDate(drOLE!Issued)
            .Item("@Expires").Value = FormatDate(drOLE!Expires)
         End With
         ' Every parameter is reassigned on each pass, so nothing from the previous row reaches
         ' this insert.
         ExecuteInsert()
      Next

   End Sub
   Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")

      ' Exempt is left out of the column list, so each converted row takes its default of 0.
      cmdSQL.CommandText = "INSERT INTO EmployeeLicenseTable(SystemID, " & _
                           "EmployeeID, LicenseNumber, TaxID, " & _
                           "LicenseTypeID, Comments, Issued, Expires) " & _
                           "VALUES (@SystemID, @EmployeeID, @LicenseNumber, @TaxID, " & _
                           "@LicenseTypeID, @Comments, @Issued, @Expires);"

      ' Parameter sizes follow the column widths in MakeTables: 30 for LicenseNumber and 60 for
      ' Comments.
      With cmdSQL.Parameters
         .Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
         .Add(New SqlClient.SqlParameter("@EmployeeID", SqlDbType.Int, 4, "EmployeeID"))
         .Add(New SqlClient.SqlParameter("@LicenseNumber", SqlDbType.VarChar, 30, "LicenseNumber"))
         .Add(New SqlClient.SqlParameter("@TaxID", SqlDbType.Int, 4, "TaxID"))
         .Add(New SqlClient.SqlParameter("@LicenseTypeID", SqlDbType.Int, 4, "LicenseTypeID"))
         .Add(New SqlClient.SqlParameter("@Comments", SqlDbType.VarChar, 60, "Comments"))
         .Add(New SqlClient.SqlParameter("@Issued", SqlDbType.DateTime, 8, "Issued"))
         .Add(New SqlClient.SqlParameter("@Expires", SqlDbType.DateTime, 8, "Expires"))
      End With

   End Sub
   Protected Overrides Sub CreateViews()

   End Sub
   Protected Overrides Sub InitializeTable()

   End Sub
   Protected Overrides Sub MakeTables()

      cmdSQL.CommandText = "CREATE TABLE [EmployeeLicenseTable] (" & _
                           "[EmployeeLicenseID]  [int] IDENTITY (1, 1) NOT NULL , " & _
                           "[SystemID]  [int] NOT NULL DEFAULT 1 , " & _
                           "[EmployeeID]  [int] NOT NULL , " & _
                           "[LicenseNumber] [varchar] (30)  NOT NULL DEFAULT SPACE(0) , " & _
                           "[TaxID] [int] NOT NULL DEFAULT 1  , " & _
                           "[LicenseTypeID] [int] NOT NULL DEFAULT 1  , " & _
                           "[Comments] [varchar] (60) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[Exempt] [bit] NOT NULL DEFAULT 0, " & _
                           "[Issued] [DateTime] NULL  , " & _
                           "[Expires] [DateTime] NULL )"
      cmdSQL.ExecuteNonQuery()

      ' Only one row may exist for each combination of SystemID, EmployeeID, TaxID and
      ' LicenseTypeID. For example, two source licenses that resolve to employee 5, tax 1 and
      ' license type 2 make the second insert fail.
      cmdSQL.CommandText = "CREATE UNIQUE CLUSTERED INDEX [IX_EmployeeLicense_1] " & _
                           "ON [EmployeeLicenseTable] " & _
                           "([SystemID], [EmployeeID], [TaxID], [LicenseTypeID] ) ON [PRIMARY]; "
      cmdSQL.ExecuteNonQuery()

   End Sub
   Protected Overrides Sub MakeTableConstraints()
      ' WITH NOCHECK means rows already in the table are not validated against these keys when
      ' they are added. The referenced tables, including EmployeeMasterTable, must already exist
      ' for the statement to succeed.
      cmdSQL.CommandText = "ALTER TABLE [EmployeeLicenseTable] WITH NOCHECK ADD " & _
                           "CONSTRAINT [PK_EmployeeLicenseTable] PRIMARY KEY ([EmployeeLicenseID]) ON [PRIMARY], " & _
                           "CONSTRAINT [FK_EmployeeLicenseTable_SystemControlTable] FOREIGN KEY ([SystemID]) " & _
                           "REFERENCES [SystemControlTable] ([SystemID]), " & _
                           "CONSTRAINT [FK_EmployeeLicenseTable_LicenseTypeCodeTable] FOREIGN KEY ([LicenseTypeID]) " & _
                           "REFERENCES [LicenseTypeCodeTable] ([LicenseTypeID]), " & _
                           "CONSTRAINT [FK_EmployeeLicenseTable_TaxCodeTable] FOREIGN KEY ([TaxID]) " & _
                           "REFERENCES [TaxCodeTable] ([TaxID]), " & _
                           "CONSTRAINT [FK_EmployeeLicenseTable_EmployeeMasterTable] FOREIGN KEY ([EmployeeID]) " & _
                           "REFERENCES [EmployeeMasterTable] ([EmployeeID])"
      cmdSQL.ExecuteNonQuery()
   End Sub

End Class
