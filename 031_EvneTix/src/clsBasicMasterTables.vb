' Builds and fills a one-column lookup table in SQL Server for the code field named by FieldName,
' reading the codes from a matching OLE DB source table. MakeTables creates the table and a unique
' index on the code, and MakeTableConstraints adds the primary key. CreateInsertCommand prepares
' one parameterized INSERT. InitializeTable and ConvertTable set its @Code value before each
' ExecuteInsert call, so CreateInsertCommand has to run before either of them.
Option Strict On
Public Class clsBasicMasterTables
  Inherits clsTableStandard

  Protected Overloads Overrides Sub ConvertTable()
    Dim ad As New OleDb.OleDbDataAdapter
    Dim dr As DataRow
    Dim dt As New DataTable
    Dim TableName As String = Space(0)

    ' Six field names get no rows copied. LicenseType and UnitStatus read from specially named
    ' source tables, and any other name reads FieldName plus CodeTable, so Color reads
    ' ColorCodeTable.
    Select Case FieldName
      Case "Manufacturer", "Owner", "UserDefined", "Terms", "TrackerOther", "Violation" : Return
      Case "LicenseType"
        '8/18/08 - mostly correct, just leave as is.  In the event that 4 is missing, don't want to add it
        'in because it will look like it is not used if not in the tables.
        TableName = "LicenseTypeTable"
      Case "UnitStatus" : TableName = "UnitStatusTable"
      Case Else : TableName = Me.FieldName & "CodeTable"
    End Select

    cmdOLE.CommandText = "Select * From " & TableName & ";"
    ad.SelectCommand = cmdOLE
    ad.Fill(dt)
    'COUNT INCLUDES THE ADDED NULL AND UNKNOWN VALUES
    RecordCount = dt.Rows.Count + 2
    For Each dr In dt.Rows
      ' Only the first column of each source row is copied, passed through FormatText.
      cmdSQL.Parameters("@Code").Value = FormatText(dr.Item(0))
      ExecuteInsert()
    Next
  End Sub

  Protected Overloads Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")
    Dim TableName As String = Me.FieldName & "CodeTable"
    Dim FieldCodeName As String = Me.FieldName & "Code"
    Dim ParameterCodeName As String = "@" & Me.FieldName & "Code"

    'NEED FOR TABLE
    cmdSQL.CommandText = "INSERT INTO " & TableName & " (" & FieldCodeName & ") " & "VALUES (@Code);"
    'ONE PARAMETER NEEDED THAT WILL SHOW THE CODE THAT IS OUTPUT
    With cmdSQL.Parameters
      ' The 30-character parameter matches the 30-character code column that MakeTables creates.
      .Add(New SqlClient.SqlParameter("@Code", SqlDbType.NVarChar, 30))
    End With

  End Sub
  Protected Overloads Overrides Sub CreateViews()

  End Sub

  Protected Overloads Overrides Sub InitializeTable()
    cmdSQL.Parameters("@Code").Value = "UNKNOWN"
    ExecuteInsert()
  End Sub

  Protected Overloads Overrides Sub MakeTables()
    Dim BaseFieldName As String = Me.FieldName

    ' Active defaults to 1, so inserted codes start active even though the INSERT never names that
    ' column.
    cmdSQL.CommandText = "CREATE TABLE [" & BaseFieldName & "CodeTable] ([" & BaseFieldName & "ID]  [int] IDENTITY (1, 1) NOT NULL ," & _
                         " [" & BaseFieldName & "Code] [varchar] (30) NOT NULL, " & _
                         "[Active] [bit] NOT NULL DEFAULT 1 )"
    cmdSQL.ExecuteNonQuery()
    ' Because of this unique index, a duplicate code in the source makes its insert fail.
    cmdSQL.CommandText = "CREATE UNIQUE INDEX [IX_" & BaseFieldName & "CodeTable_1] ON [" & BaseFieldName & "CodeTable] ([" & BaseFieldName & "Code]) ON [PRIMARY]; "
    cmdSQL.ExecuteNonQuery()
  End Sub


  Protected Overloads Overrides Sub MakeTableConstraints()
    Dim BaseFieldName As String = Me.FieldName

    cmdSQL.CommandText = "ALTER TABLE [" & BaseFieldName & "CodeTable] WITH NOCHECK ADD" & _
                         " CONSTRAINT [PK_" & BaseFieldName & "ID] PRIMARY KEY CLUSTERED" & _
                         " ([" & BaseFieldName & "ID]) ON [PRIMARY]," & _
                         " CONSTRAINT [CK_" & BaseFieldName & "Code] CHECK ([" & BaseFieldName & "Code] <> space(0))"
    cmdSQL.ExecuteNonQuery()
  End Sub

End Class
