''' <summary>
''' Moves employee master records from an OLE DB source into a SQL Server EmployeeMasterTable and
''' defines that table, its index and its keys. CreateInsertCommand sets one parameterized INSERT
''' and adds every named parameter. InitializeTable inserts a placeholder row coded UNKNOWN, and
''' ConvertTable inserts one row per source record. Both only assign values to the existing
''' parameters before calling ExecuteInsert, so the insert command must be built first. MakeTables
''' creates the table and a unique index on SystemID and EmployeeCode. MakeTableConstraints then
''' adds the primary key, a non-empty code check and foreign keys to the system, department and
''' location tables.
''' </summary>
Public Class clsEmployeeTables
   Inherits clsTableStandard

   Protected Overrides Sub ConvertTable()
      Dim daOLE As New OleDb.OleDbDataAdapter
      Dim drOLE As DataRow
      Dim dtOLE As New DataTable

      ' Source rows are read whole into a DataTable before any insert, ordered by employee code. A
      ' duplicate code within one SystemID makes the later insert break the unique index from
      ' MakeTables, and so does a source code of UNKNOWN once the placeholder row exists.
      cmdOLE.CommandText = "Select * From EmployeeMasterTable Order By EmployeeCode"
      daOLE.SelectCommand = cmdOLE

      daOLE.Fill(dtOLE)

      RecordCount = dtOLE.Rows.Count + 2

      For Each drOLE In dtOLE.Rows
         With cmdSQL.Parameters
            .Item("@SystemID").Value = SystemID
            .Item("@EmployeeCode").Value = FormatText(drOLE!EmployeeCode)
            ' Text fields pass through FormatText and dates through FormatDate, while this flag
            ' goes through FormatBoolean and feeds the Bit parameter.
            .Item("@ActiveEmployee").Value = FormatBoolean(drOLE!ActiveEmployee)
            .Item("@EmployeeNumber").Value = FormatText(drOLE!EmployeeNumber)
            .Item("@FirstName").Value = FormatText(drOLE!FirstName)
            .Item("@MiddleInitial").Value = FormatText(drOLE!MiddleInitial)
            .Item("@LastName").Value = FormatText(drOLE!LastName)
            .Item("@Title").Value = FormatText(drOLE!Title)
            .Item("@Address").Value = FormatText(drOLE!Address)
            .Item("@City").Value = FormatText(drOLE!City)
            .Item("@State").Value = FormatText(drOLE!State)
            ' Some source fields land under new names: ZipCode goes to PostalCode, MobilPhone to
            ' CellPhone and BeeperPhone to PagerPhone.
            .Item("@PostalCode").Value = FormatText(drOLE!ZipCode)
            ' Country, EmergencyPhone and EMail are not read from the source. They get the empty
            ' string, since those columns are NOT NULL.
            .Item("@Country").Value = Space(0)
            .Item("@EmergencyContact").Value = FormatText(drOLE!EmergencyContact)
            .Item("@EmergencyPhone").Value = Space(0)
            .Item("@HomePhone").Value = FormatText(drOLE!HomePhone)
            .Item("@WorkPhone").Value = FormatText(drOLE!WorkPhone)
            .Item("@PhoneExtension").Value = FormatText(drOLE!PhoneExtension)
            .Item("@CellPhone").Value = FormatText(drOLE!MobilPhone)
            .Item("@PagerPhone").Value = FormatText(drOLE!BeeperPhone)
            .Item("@EMail").Value = Space(0)
            ' DepartmentID comes from RelatedRecordID with the source row's department code.
            .Item("@DepartmentID").Value = RelatedRecordID("Department", drOLE!DepartmentCode)
            ' LocationID is fixed at 1 for every converted employee. The foreign key added in
            ' MakeTableConstraints points it at LocationCodeTable, so rows written after that key
            ' exists need a location with ID 1.
            .Item("@LocationID").Value = 1
            .Item("@SocialSecurityNumber").Value = FormatText(drOLE!SocialSecurityNumber)
            .Item("@Notes").Value = FormatText(drOLE!Notes)
            .Item("@BirthDate").Value = FormatDate(drOLE!BirthDate)
            .Item("@DateHired").Value = FormatDate(drOLE!DateHired)
            .Item("@DateTerminated").Value = FormatDate(drOLE!DateTerminated)
         End With
         ' Every parameter is reassigned on each pass, so nothing from the previous row reaches
         ' this insert.
         ExecuteInsert()
      Next

   End Sub
   Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")

      ' The column list and the VALUES list pair up by position, while values are bound by
      ' parameter name in the collection below.
      cmdSQL.CommandText = "INSERT INTO EmployeeMasterTable(SystemID, " & _
                           "EmployeeCode, ActiveEmployee, EmployeeNumber, FirstName, " & _
                           "MiddleInitial, LastName, Title, Address, " & _
                           "City, State, PostalCode, Country, " & _
                           "EmergencyContact, EmergencyPhone, HomePhone, WorkPhone, PhoneExtension, " & _
                           "CellPhone, PagerPhone, EMail, DepartmentID, LocationID, " & _
                           "SocialSecurityNumber, Notes, BirthDate, DateHired, DateTerminated " & _
                           ") " & _
                           "VALUES (@SystemID, " & _
                           "@EmployeeCode, @ActiveEmployee, @EmployeeNumber, @FirstName, " & _
                           "@MiddleInitial, @LastName, @Title, @Address, " & _
                           "@City, @State, @PostalCode, @Country, " & _
                           "@EmergencyContact, @EmergencyPhone, @HomePhone, @WorkPhone, @PhoneExtension, " & _
                           "@CellPhone, @PagerPhone, @EMail, @DepartmentID, @LocationID, " & _
                           "@SocialSecurityNumber, @Notes, @BirthDate, @DateHired, @DateTerminated); "

      ' Sizes follow the column widths in MakeTables. Notes is a Text column, so its parameter
      ' takes Integer.MaxValue as its size rather than a fixed width.
      With cmdSQL.Parameters
         .Add(New SqlClient.SqlParameter("@SystemID", SqlDbType.Int, 4, "SystemID"))
         .Add(New SqlClient.SqlParameter("@EmployeeCode", SqlDbType.VarChar, 30, "EmployeeCode"))
         .Add(New SqlClient.SqlParameter("@ActiveEmployee", SqlDbType.Bit, 1, "ActiveEmployee"))
         .Add(New SqlClient.SqlParameter("@EmployeeNumber", SqlDbType.VarChar, 10, "EmployeeNumber"))
         .Add(New SqlClient.SqlParameter("@FirstName", SqlDbType.VarChar, 15, "FirstName"))
         .Add(New SqlClient.SqlParameter("@MiddleInitial", SqlDbType.VarChar, 1, "MiddleInitial"))
         .Add(New SqlClient.SqlParameter("@LastName", SqlDbType.VarChar, 20, "LastName"))
         .Add(New SqlClient.SqlParameter("@Title", SqlDbType.VarChar, 30, "Title"))
         .Add(New SqlClient.SqlParameter("@Address", SqlDbType.VarChar, 50, "Address"))
         .Add(New SqlClient.SqlParameter("@City", SqlDbType.VarChar, 20, "City"))
         .Add(New SqlClient.SqlParameter("@State", SqlDbType.VarChar, 10, "State"))
         .Add(New SqlClient.SqlParameter("@PostalCode", SqlDbType.VarChar, 10, "PostalCode"))
         .Add(New SqlClient.SqlParameter("@Country", SqlDbType.VarChar, 20, "Country"))
         .Add(New SqlClient.SqlParameter("@EmergencyContact", SqlDbType.VarChar, 30, "EmergencyContact"))
         .Add(New SqlClient.SqlParameter("@EmergencyPhone", SqlDbType.VarChar, 14, "EmergencyPhone"))
         .Add(New SqlClient.SqlParameter("@HomePhone", SqlDbType.VarChar, 14, "HomePhone"))
         .Add(New SqlClient.SqlParameter("@WorkPhone", SqlDbType.VarChar, 14, "WorkPhone"))
         .Add(New SqlClient.SqlParameter("@PhoneExtension", SqlDbType.VarChar, 5, "PhoneExtension"))
         .Add(New SqlClient.SqlParameter("@CellPhone", SqlDbType.VarChar, 14, "CellPhone"))
         .Add(New SqlClient.SqlParameter("@PagerPhone", SqlDbType.VarChar, 14, "PagerPhone"))
         ' EMail is the one NVarChar parameter, matching its nvarchar column.
         .Add(New SqlClient.SqlParameter("@EMail", SqlDbType.NVarChar, 40, "EMail"))
         .Add(New SqlClient.SqlParameter("@DepartmentID", SqlDbType.Int, 4, "DepartmentID"))
         .Add(New SqlClient.SqlParameter("@LocationID", SqlDbType.Int, 4, "LocationID"))
         .Add(New SqlClient.SqlParameter("@SocialSecurityNumber", SqlDbType.VarChar, 15, "SocialSecurityNumber"))
         .Add(New SqlClient.SqlParameter("@Notes", SqlDbType.VarChar, Integer.MaxValue, "Notes"))
         .Add(New SqlClient.SqlParameter("@BirthDate", SqlDbType.DateTime, 8, "BirthDate"))
         .Add(New SqlClient.SqlParameter("@DateHired", SqlDbType.DateTime, 8, "DateHired"))
         .Add(New SqlClient.SqlParameter("@DateTerminated", SqlDbType.DateTime, 8, "DateTerminated"))
      End With

   End Sub
   Protected Overrides Sub CreateViews()

   End Sub
   Protected Overrides Sub InitializeTable()
      ' The placeholder row reuses the insert parameters, so CreateInsertCommand must already have
      ' run. Its code UNKNOWN passes the non-empty code check, department and location are 1, and
      ' the three dates are DBNull because those columns allow NULL.
      With cmdSQL.Parameters
         .Item("@SystemID").Value = SystemID
         .Item("@EmployeeCode").Value = "UNKNOWN"
         .Item("@ActiveEmployee").Value = True
         .Item("@EmployeeNumber").Value = Space(0)
         .Item("@FirstName").Value = Space(0)
         .Item("@MiddleInitial").Value = Space(0)
         .Item("@LastName").Value = Space(0)
         .Item("@Title").Value = Space(0)
         .Item("@Address").Value = Space(0)
         .Item("@City").Value = Space(0)
         .Item("@State").Value = Space(0)
         .Item("@PostalCode").Value = Space(0)
         .Item("@Country").Value = Space(0)
         .Item("@EmergencyContact").Value = Space(0)
         .Item("@EmergencyPhone").Value = Space(0)
         .Item("@HomePhone").Value = Space(0)
         .Item("@WorkPhone").Value = Space(0)
         .Item("@PhoneExtension").Value = Space(0)
         .Item("@CellPhone").Value = Space(0)
         .Item("@PagerPhone").Value = Space(0)
         .Item("@EMail").Value = Space(0)
         .Item("@DepartmentID").Value = 1
         .Item("@LocationID").Value = 1
         .Item("@SocialSecurityNumber").Value = Space(0)
         .Item("@Notes").Value = Space(0)
         .Item("@BirthDate").Value = System.DBNull.Value
         .Item("@DateHired").Value = System.DBNull.Value
         .Item("@DateTerminated").Value = System.DBNull.Value
      End With
      ' Because of the unique index on SystemID and EmployeeCode, this insert can succeed only
      ' once per SystemID.
      ExecuteInsert()
   End Sub
   Protected Overrides Sub MakeTables()

      ' Every text column except EmployeeCode is NOT NULL with an empty-string default, which is
      ' why both inserts write empty strings, not nulls. Only the three date columns accept NULL.
      cmdSQL.CommandText = "CREATE TABLE [EmployeeMasterTable] (" & _
                           "[EmployeeID]  [int] IDENTITY (1, 1) NOT NULL , " & _
                           "[SystemID]  [int] NOT NULL DEFAULT 1 , " & _
                           "[EmployeeCode] [varchar] (30) NOT NULL , " & _
                           "[ActiveEmployee] [bit] NOT NULL DEFAULT 1, " & _
                           "[EmployeeNumber] [varchar] (10)  NOT NULL DEFAULT SPACE(0) , " & _
                           "[FirstName] [varchar] (15) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[MiddleInitial] [varchar] (1) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[LastName] [varchar] (20) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[Title] [varchar] (30) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[Address] [varchar] (50) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[City] [varchar] (20) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[State] [varchar] (10) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[PostalCode] [varchar] (10) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[Country] [varchar] (20) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[EmergencyContact] [varchar] (30) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[EmergencyPhone] [varchar] (14) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[HomePhone] [varchar] (14) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[WorkPhone] [varchar] (14) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[PhoneExtension] [varchar] (5) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[CellPhone] [varchar] (14) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[PagerPhone] [varchar] (14) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[EMail] [nvarchar] (40)  NOT NULL DEFAULT SPACE(0), " & _
                           "[DepartmentID] [int] NOT NULL DEFAULT 1  , " & _
                           "[LocationID] [int] NOT NULL DEFAULT 1  , " & _
                           "[SocialSecurityNumber] [varchar] (15) NOT NULL DEFAULT SPACE(0)  , " & _
                           "[Notes]  [Text] NOT NULL DEFAULT SPACE(0)  , " & _
                           "[BirthDate] [DateTime] NULL  , " & _
                           "[DateHired] [DateTime] NULL , " & _
                           "[DateTerminated] [DateTime] NULL )"
      cmdSQL.ExecuteNonQuery()

      ' An employee code can appear once per system. For example, two source rows both coded ABC
      ' under SystemID 1 make the second insert fail.
      cmdSQL.CommandText = "CREATE UNIQUE CLUSTERED INDEX [IX_EmployeeMaster_1] ON [EmployeeMasterTable] " & _
                           "([SystemID], [EmployeeCode]) ON [PRIMARY]; "
      cmdSQL.ExecuteNonQuery()

   End Sub
   Protected Overrides Sub MakeTableConstraints()
      ' WITH NOCHECK skips validating rows already present. If these constraints are added after
      ' the data is loaded, existing rows with an empty code or an unmatched department or
      ' location are not rejected. The check and keys apply to rows written afterwards.
      cmdSQL.CommandText = "ALTER TABLE [EmployeeMasterTable] WITH NOCHECK ADD " & _
                           "CONSTRAINT [PK_EmployeeID] PRIMARY KEY ([EmployeeID]) ON [PRIMARY], " & _
                           "CONSTRAINT [FK_EmployeeMasterTable_SystemControlTable] FOREIGN KEY ([SystemID]) " & _
                           "REFERENCES [SystemControlTable] ([SystemID]), " & _
                           "CONSTRAINT [CK_EmployeeCode] CHECK ([EmployeeCode] <> space(0)), " & _
                           "CONSTRAINT [FK_EmployeeMasterTable_DepartmentCodeTable] FOREIGN KEY ([DepartmentID]) " & _
                           "REFERENCES [DepartmentCodeTable] ([DepartmentID]), " & _
                           "CONSTRAINT [FK_EmployeeMasterTable_LocationCodeTable] FOREIGN KEY ([LocationID]) " & _
                           "REFERENCES [LocationCodeTable] ([LocationID])"
      cmdSQL.ExecuteNonQuery()
   End Sub

End Class
