' Creates and fills the SQL Server VendorCodeTable by overriding the table-building steps of
' clsTableStandard. MakeTables creates the table and MakeTableConstraints adds the key, uniqueness
' and non-empty rules on VendorCode. CreateInsertCommand puts one parameterised INSERT on cmdSQL,
' and InitializeTable and ConvertTable reuse it by setting parameter values and calling
' ExecuteInsert. InitializeTable writes one placeholder vendor, while ConvertTable copies each row
' of the OLE DB source table across. Both insert routines look parameters up by name, so
' CreateInsertCommand must have run on cmdSQL before either of them.
Imports System
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FuelWiseGlobals
Imports FuelWiseMessages

#Region "   clsVendorCodeTable"

Public Class clsVendorCodeTable

#Region "   Class Variables"

    Inherits EvneTix.clsTableStandard

#End Region

#Region "   Constructor"

#End Region

#Region "   Overridden Functions"

    ''' <summary>
    ''' Reads the whole source table through cmdOLE, sorted by VendorCode, then sends one insert per
    ''' source row through the shared cmdSQL parameters.
    ''' </summary>
    Protected Overrides Sub ConvertTable()

        Dim dadOLE As New OleDbDataAdapter()
        Dim drDataRow As DataRow
        Dim dtDataTable As New DataTable()


        cmdOLE.CommandText = "Select * From VendorCodeTable Order By VendorCode"
        dadOLE.SelectCommand = cmdOLE
        dadOLE.Fill(dtDataTable)

        ' The count is two more than the source rows, so 10 vendors gives a RecordCount of 12.
        RecordCount = dtDataTable.Rows.Count + 2

        For Each drDataRow In dtDataTable.Rows
            With cmdSQL.Parameters
                .Item("@VendorCode").Value = FormatText(drDataRow("VendorCode"))
                ' Every converted vendor is marked active. Country and EMail take no source column
                ' and are stored empty. Source ZipCode feeds PostalCode, and PhoneNumber feeds
                ' Phone.
                .Item("@Active").Value = 1
                .Item("@VendorNumber").Value = FormatText(drDataRow("VendorNumber"))
                .Item("@VendorPO").Value = FormatText(drDataRow("VendorPO"))
                .Item("@VendorName").Value = FormatText(drDataRow("VendorName"))
                .Item("@Address1").Value = FormatText(drDataRow("Address1"))
                .Item("@Address2").Value = FormatText(drDataRow("Address2"))
                .Item("@City").Value = FormatText(drDataRow("City"))
                .Item("@State").Value = FormatText(drDataRow("State"))
                .Item("@PostalCode").Value = FormatText(drDataRow("ZipCode"))
                .Item("@Country").Value = Space(0)
                .Item("@Contact").Value = FormatText(drDataRow("Contact"))
                .Item("@Phone").Value = FormatText(drDataRow("PhoneNumber"))
                .Item("@Fax").Value = FormatText(drDataRow("Fax"))
                .Item("@NightPhone").Value = FormatText(drDataRow("NightPhone"))
                .Item("@EMail").Value = Space(0)
                .Item("@FederalID").Value = FormatText(drDataRow("FederalID"))
                .Item("@Notes").Value = FormatText(drDataRow("Notes"))
            End With
            ' Parameter values persist between passes, so each parameter must be set on every row
            ' or the previous vendor's value would be inserted again.
            ExecuteInsert()
        Next

    End Sub

    ''' <summary>
    ''' strTableName is not used here. Parameter sizes follow the column widths in MakeTables, for
    ''' example 30 for VendorCode and 4 for State.
    ''' </summary>
    Protected Overrides Sub CreateInsertCommand(Optional ByVal strTableName As String = "NONE")

        cmdSQL.CommandText = _
            "INSERT INTO VendorCodeTable(VendorCode, Active, VendorNumber, VendorPO, VendorName, " & _
            "Address1, Address2, City, State, PostalCode, Country, Contact, " & _
            "Phone, Fax, NightPhone, EMail, FederalID, Notes) " & _
            "VALUES (@VendorCode, @Active, @VendorNumber, @VendorPO, @VendorName, @Address1, @Address2, " & _
                    "@City, @State, @PostalCode, @Country, @Contact, @Phone, @Fax, " & _
                    "@NightPhone, @EMail, @FederalID, @Notes); "

        With cmdSQL.Parameters
            .Add(New SqlParameter("@VendorCode", SqlDbType.NVarChar, 30, "VendorCode"))
            .Add(New SqlParameter("@Active", SqlDbType.Bit, 1, "Active"))
            .Add(New SqlParameter("@VendorNumber", SqlDbType.NVarChar, 12, "VendorNumber"))
            .Add(New SqlParameter("@VendorPO", SqlDbType.NVarChar, 12, "VendorPO"))
            .Add(New SqlParameter("@VendorName", SqlDbType.NVarChar, 30, "VendorName"))
            .Add(New SqlParameter("@Address1", SqlDbType.NVarChar, 30, "Address1"))
            .Add(New SqlParameter("@Address2", SqlDbType.NVarChar, 30, "Address2"))
            .Add(New SqlParameter("@City", SqlDbType.NVarChar, 20, "City"))
            .Add(New SqlParameter("@State", SqlDbType.NVarChar, 4, "State"))
            .Add(New SqlParameter("@PostalCode", SqlDbType.NVarChar, 10, "PostalCode"))
            .Add(New SqlParameter("@Country", SqlDbType.NVarChar, 30, "Country"))
            .Add(New SqlParameter("@Contact", SqlDbType.NVarChar, 40, "Contact"))
            .Add(New SqlParameter("@Phone", SqlDbType.NVarChar, 14, "Phone"))
            .Add(New SqlParameter("@Fax", SqlDbType.NVarChar, 14, "Fax"))
            .Add(New SqlParameter("@NightPhone", SqlDbType.NVarChar, 14, "NightPhone"))
            .Add(New SqlParameter("@EMail", SqlDbType.NVarChar, 30, "EMail"))
            .Add(New SqlParameter("@FederalID", SqlDbType.NVarChar, 15, "FederalID"))
            'SQL Text data types cannot be used
            .Add(New SqlParameter("@Notes", SqlDbType.VarChar, 2147483647, "Notes"))
        End With

    End Sub

    ''' <summary>
    ''' No views are built for this table.
    ''' </summary>
    Protected Overrides Sub CreateViews()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Inserts one placeholder vendor coded UNKNOWN with every other text column empty. The code is
    ''' not empty, so it passes CK_VendorCode. Once IX_VendorCode exists, a source row also coded
    ''' UNKNOWN would be rejected as a duplicate.
    ''' </summary>
    Protected Overrides Sub InitializeTable()

        With cmdSQL.Parameters
            .Item("@VendorCode").Value = "UNKNOWN"
            .Item("@Active").Value = 1
            .Item("@VendorNumber").Value = Space(0)
            .Item("@VendorPO").Value = Space(0)
            .Item("@VendorName").Value = Space(0)
            .Item("@Address1").Value = Space(0)
            .Item("@Address2").Value = Space(0)
            .Item("@City").Value = Space(0)
            .Item("@State").Value = Space(0)
            .Item("@PostalCode").Value = Space(0)
            .Item("@Country").Value = Space(0)
            .Item("@Contact").Value = Space(0)
            .Item("@Phone").Value = Space(0)
            .Item("@Fax").Value = Space(0)
            .Item("@NightPhone").Value = Space(0)
            .Item("@EMail").Value = Space(0)
            .Item("@FederalID").Value = Space(0)
            .Item("@Notes").Value = Space(0)
        End With

        ExecuteInsert()

    End Sub

    ''' <summary>
    ''' VendorID is an identity column that starts at 1 and counts up by 1, so callers never supply
    ''' it. Every text column is NOT NULL with an empty default, so an insert that leaves a column
    ''' out still succeeds.
    ''' </summary>
    Protected Overrides Sub MakeTables()

        cmdSQL.CommandText = _
            "CREATE TABLE [VendorCodeTable] (" & _
            "[VendorID]  [int] IDENTITY (1, 1) NOT NULL , " & _
            "[VendorCode] [nvarchar] (30) NOT NULL, " & _
            "[Active] [bit] NOT NULL DEFAULT 1, " & _
            "[VendorNumber] [nvarchar] (12) NOT NULL  DEFAULT SPACE(0), " & _
            "[VendorPO] [nvarchar] (12) NOT NULL  DEFAULT SPACE(0), " & _
            "[VendorName] [nvarchar] (30) NOT NULL  DEFAULT SPACE(0), " & _
            "[Address1] [nvarchar] (30) NOT NULL  DEFAULT SPACE(0), " & _
            "[Address2] [nvarchar] (30) NOT NULL  DEFAULT SPACE(0), " & _
            "[City] [nvarchar] (20) NOT NULL  DEFAULT SPACE(0), " & _
            "[State] [nvarchar] (4) NOT NULL  DEFAULT SPACE(0), " & _
            "[PostalCode] [nvarchar] (10) NOT NULL  DEFAULT SPACE(0), " & _
            "[Country] [nvarchar] (30) NOT NULL  DEFAULT SPACE(0), " & _
            "[Contact] [nvarchar] (40) NOT NULL  DEFAULT SPACE(0), " & _
            "[Phone] [nvarchar] (14) NOT NULL  DEFAULT SPACE(0), " & _
            "[Fax] [nvarchar] (14) NOT NULL  DEFAULT SPACE(0), " & _
            "[NightPhone] [nvarchar] (14) NOT NULL  DEFAULT SPACE(0), " & _
            "[EMail] [nvarchar] (30) NOT NULL  DEFAULT SPACE(0), " & _
            "[FederalID] [nvarchar] (15) NOT NULL  DEFAULT SPACE(0), " & _
            "[Notes]  [Text] NOT NULL DEFAULT SPACE(0)  " & _
            ")"

        ' Runs the CREATE TABLE, then advances this step's progress display.
        cmdSQL.ExecuteNonQuery()

        'add progress indicator points here resulting from bigger jobs ie lots of inserts.
        UpdateIndividualProgress()

    End Sub

    Protected Overrides Sub MakeTableConstraints()

        ' WITH NOCHECK skips checking rows already in the table against CK_VendorCode, but the
        ' primary key and unique index are still built and fail if existing rows hold duplicates.
        ' SQL Server ignores trailing spaces when comparing strings, so a code of three spaces
        ' also equals space(0) and is refused.
        cmdSQL.CommandText = _
            "ALTER TABLE [VendorCodeTable] WITH NOCHECK ADD " & _
                "CONSTRAINT [PK_VendorID] PRIMARY KEY ([VendorID]) ON [PRIMARY], " & _
                "CONSTRAINT [IX_VendorCode] UNIQUE ([VendorCode]) ON [PRIMARY], " & _
                "CONSTRAINT [CK_VendorCode] CHECK ([VendorCode] <> space(0))"

        ' Applies all three constraints in one statement, then advances progress as MakeTables
        ' does.
        cmdSQL.ExecuteNonQuery()

        'add progress indicator points here resulting from bigger jobs ie lots of inserts.
        UpdateIndividualProgress()

    End Sub

#End Region

End Class

#End Region
