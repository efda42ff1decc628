Imports FuelConnection
Imports FuelStrings
Imports System.Data.SqlClient
Imports System.Windows.Forms
#Region "FuelStandardClass: June 24, 2009"
'
' Purpose:
'       Base class that supplies a specialized Binding Source control for child classes.
'       Since all the Database work is done via an SQL Command, it
'       does not add additional information to the Database Record.
' Created: September 25, 2009
' Updated: January 9, 2010, to allow logical range checks for data
'          June 24, 2010, Add Delete Command method, removed physical Delete form Class
'          September 5, 2011, added ReceivedRow Property
'          September 1, 2015, Updated PrimaryKeyFieldName to strPrimaryKeyFieldName.
'                             Created PrimaryCode function
'          September 3, 2015, Updated several classes to allow for use of properties.
'          September 4, 2015, Converted to Class, made strPrimaryKeyFieldName and strPrimaryKeyCodeName internal variables.
'          September 19, 2015, Added bIsClosed variable and property
'          March 29, 2016, added FiltersArray to hold TODAY filters
'          April 26, 2016, Changed MaxRecords to allow 
'          July 5, 2016, Added property CurrentTable to handle command physical conversion
'          August 9, 2016, Allow bSource event to be read by child classes
'
#End Region
''' <summary>
''' Base for data-entry screens. Child classes build the table and SQL commands, and this class
''' handles loading, navigation, add, edit, delete, undo and save in the connection's
''' transaction.
''' </summary>
Public MustInherit Class StandardClass
#Region "Class Declarations"
    'Class Level Variables
    Dim clsLocalConn As ConnectionClass
    Public clsSortOrders As New SortOrders
    Public clsFormLabels As New FormLabels
    Public clsMessageText As New MessageText

    'Class Objects
    Protected sqlDA As SqlDataAdapter
    Protected sqlTran As SqlTransaction

    'Variables
    Protected localDT As DataTable

#Region "Private Variables"
    Private WithEvents bSource As New BindingSource
    Private strSortOrder As String = Space(0)
    Private strFilter As String = Space(0)
    Private strTypeSearch As String = Space(0)
    Private intMaxRecords As Integer = 100
    Private strCriteria As String = Space(0)
    Private intRelatedID As Integer = 0
    Private rowReceived As DataRowView
    Private boolAddingRecord As Boolean = False
    Private strPrimaryKeyFieldName As String = Space(0)
    Private strPrimaryKeyCodeName As String = Space(0)
    Private bIsClosed As Boolean = False
    Private intCurrentTable As Integer = 0
#End Region

    'NO variables - use aArrayLists to avoid limits of the create functions
    Protected aSortOrders As New ArrayList
    Protected aFilters As New ArrayList
    Protected aTypeSearches As New ArrayList
#End Region
#Region "Class Events"
    Protected Event SpecialInitialization()
    Public Event RecordCountChanged()
    Protected Event SetCommands(intValue As Integer)
#End Region
#Region "Public Methods"
    ''' <summary>
    ''' Overridable hook that returns True unless a child class saves more data.
    ''' </summary>
    Public Overridable Function SaveAdditionalData() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Moving the current record also raises RecordCountChanged, so listeners refresh on
    ''' navigation as well as on adds and deletes.
    ''' </summary>
    Private Sub bSource_PositionChanged(sender As Object, e As EventArgs) Handles bSource.PositionChanged
        RaiseEvent RecordCountChanged()
    End Sub
    ''' <summary>
    ''' Call this before FillTable, UpdateTable or the record commands, because they use sqlDA
    ''' and localDT.
    ''' </summary>
    Public Sub CreateSQL()
        'Initialize SortOrders, Filters and Select statement specialized
        'information. This information is needed to create the command
        'objects and the DataTable fields and type definitions
        '
        RaiseEvent SpecialInitialization()

        CreateDataTable()

        'Create the objects for the Data Adapter
        '
        sqlDA = New SqlDataAdapter

        'Run the Create SQL methods
        '
        SqlDeleteCommand()
        ' These run after sqlDA exists, so child classes can attach their commands to it.
        SqlInsertCommand()
        SqlUpdateCommand()

        bSource.DataSource = localDT.DefaultView
    End Sub
    Public Sub FillTable()
        'Execute the SQL command directly on the dataadapter
        '
        ClearTable()
        sqlDA.SelectCommand = GetSqlSelectCommand()
        ' The select runs inside the connection's shared transaction. SqlClient rejects a
        ' command on a connection with an open transaction unless the command is given that
        ' transaction.
        sqlDA.SelectCommand.Transaction = clsLocalConn.SQLTransaction
        sqlDA.Fill(localDT)
        bSource.DataSource = localDT.DefaultView
    End Sub
    Public Sub RefreshBinding()

        If Not IsNothing(CurrentRow) Then
            ' Writing column 1 back to itself puts the row into an edit, so SaveRecord sends
            ' it even when nothing else changed. The table needs at least two columns.
            CurrentRow(1) = CurrentRow(1)
            SaveRecord()
        End If
    End Sub
    Public Function UpdateTable() As Boolean
        'this takes the information from the dataset and puts it
        'in database
        '
        If IsNothing(sqlDA.SelectCommand) = False Then
            sqlDA.SelectCommand.Transaction = clsLocalConn.SQLTransaction
        End If

        If IsNothing(sqlDA.DeleteCommand) = False Then
            sqlDA.DeleteCommand.Transaction = clsLocalConn.SQLTransaction
        End If

        If IsNothing(sqlDA.UpdateCommand) = False Then
            sqlDA.UpdateCommand.Transaction = clsLocalConn.SQLTransaction
        End If

        If IsNothing(sqlDA.InsertCommand) = False Then
            sqlDA.InsertCommand.Transaction = clsLocalConn.SQLTransaction
        End If


        ' Sends added, modified and deleted rows under the shared transaction. Commit or
        ' rollback is not done here. If Update throws, AcceptChanges is skipped and the rows
        ' keep their pending states.
        sqlDA.Update(localDT)

        localDT.AcceptChanges()

        'Now reset the Data Source so that it picks up all the changes and renumbers
        '
        bSource.DataSource = localDT.DefaultView

        RaiseEvent RecordCountChanged()

        ' The only other outcome is an exception, so callers never see False from this method.
        Return True
    End Function
    Public Sub ClearTable()
        bSource.CancelEdit()
        localDT.Rows.Clear()
        bSource.DataSource = localDT.DefaultView
    End Sub
    Public Sub TableRejectChanges()
        localDT.RejectChanges()
    End Sub
#End Region
#Region "Properties"
    Public Property ConnectionClass() As ConnectionClass
        Get
            Return clsLocalConn
        End Get
        Set(ByVal value As ConnectionClass)
            clsLocalConn = value
        End Set
    End Property
    ''' <summary>
    ''' The connection's open SqlConnection, current transaction and company, for the child classes.
    ''' </summary>
    Protected ReadOnly Property SQLConnection() As SqlConnection
        Get
            Return clsLocalConn.SQLConnection
        End Get
    End Property
    Protected ReadOnly Property SQLTransaction() As SqlTransaction
        Get
            Return clsLocalConn.SQLTransaction
        End Get
    End Property
    Protected ReadOnly Property SystemID() As Integer
        Get
            Return clsLocalConn.SystemID
        End Get
    End Property
    Public Property Criteria() As String
        Get
            Return strCriteria
        End Get
        Set(ByVal value As String)
            'Now clean up the text
            '
            value = value.Trim
            ' Criteria is kept trimmed and upper case, so " abc " is stored as "ABC". A
            ' Nothing value throws here.
            value = value.ToUpper

            strCriteria = value
        End Set
    End Property
    Public Property CurrentTable() As Integer
        Get
            Return intCurrentTable
        End Get
        Set(ByVal value As Integer)
            intCurrentTable = value
            ' Raised after the value is stored, so handlers see the new CurrentTable.
            RaiseEvent SetCommands(value)
        End Set
    End Property
    Public WriteOnly Property PrimaryKeyFieldName() As String
        Set(value As String)
            strPrimaryKeyFieldName = value
        End Set
    End Property
    Public WriteOnly Property PrimaryKeyCodeName() As String
        Set(value As String)
            strPrimaryKeyCodeName = value
        End Set
    End Property
    Public Property Filter() As String
        Get

            ' Space(0) is an empty string. An empty filter falls back to the first entry of
            ' aFilters, so setting "" restores the default. An empty aFilters makes this read
            ' throw.
            If strFilter = Space(0) Then
                strFilter = aFilters(0).ToString
            End If

            Return strFilter
        End Get
        Set(ByVal value As String)
            strFilter = value
        End Set
    End Property
    Public Property IsClosed() As Boolean
        Get
            Return bIsClosed
        End Get
        Set(value As Boolean)
            bIsClosed = value
        End Set
    End Property
    Public Property MaxRecords() As Integer
        Get
            ' A zero or negative limit reads back as 100, so MaxRecords = -5 returns 100.
            If intMaxRecords <= 0 Then
                intMaxRecords = 100
            End If
            Return intMaxRecords
        End Get
        Set(ByVal value As Integer)
            intMaxRecords = value
        End Set
    End Property
    Public Property RelatedID() As Integer
        Get
            Return intRelatedID
        End Get
        Set(ByVal value As Integer)
            intRelatedID = value
        End Set
    End Property
    Protected ReadOnly Property PassedRow As DataRowView
        Get
            ' Same row as CurrentRow, exposed to child classes.
            Return CurrentRow
        End Get
    End Property
    Public Property ReceivedRow As DataRowView
        Get
            Return rowReceived
        End Get
        Set(ByVal value As DataRowView)
            rowReceived = value
        End Set
    End Property
    Public Property SortOrder() As String
        Get

            If strSortOrder = Space(0) Then
                ' Same fallback as Filter. aSortOrders must hold at least one entry before
                ' this read.
                strSortOrder = aSortOrders(0).ToString
            End If

            Return strSortOrder
        End Get
        Set(ByVal value As String)
            strSortOrder = value
        End Set
    End Property
    Public Property TypeSearch() As String
        Get

            If strTypeSearch = Space(0) Then
                ' Same fallback as Filter. aTypeSearches must hold at least one entry before
                ' this read.
                strTypeSearch = aTypeSearches(0).ToString
            End If

            Return strTypeSearch
        End Get
        Set(ByVal value As String)
            strTypeSearch = value
        End Set
    End Property
    Public ReadOnly Property AddingRecord() As Boolean
        Get
            Return boolAddingRecord
        End Get
    End Property
    Public ReadOnly Property BindSource As BindingSource
        Get
            'If the Currency Manager does not exist, only then initialize the DataTable
            '
            If IsNothing(localDT) Then
                ' CreateDataTable must set localDT. Every later use of the table assumes it
                ' exists.
                CreateDataTable()
            End If


            ' Every read rebinds the source to the table's default view.
            bSource.DataSource = localDT.DefaultView

            'Added March 4, 2011, so that when a record is added, then bSource is cancelled, the
            '   BindingClass is unbound and no longer can be used. This corrects the error
            '
            If bSource.Position > 0 Then
                bSource.ResetCurrentItem()
            End If

            Return bSource
        End Get
    End Property
    Public ReadOnly Property CurrentRow() As DataRowView
        Get
            ' Position is -1 when there are no records, and then Nothing is returned.
            If bSource.Position >= 0 Then
                Return CType(bSource.Current, DataRowView)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property FiltersArray As ArrayList
        Get
            Return aFilters
        End Get
    End Property
    Public ReadOnly Property Position() As Integer
        Get
            If IsNothing(bSource) = True Then
                ' Nothing returned as an Integer is 0.
                Return Nothing
            End If
            Return bSource.Position
        End Get
    End Property
    Public ReadOnly Property PrimaryCode() As String
        Get
            Dim strPC As String

            'Test and see if the Primary Key code exists
            '
            Try
                strPC = CStr(CurrentRow(strPrimaryKeyCodeName))
            Catch
                ' A missing current row, an unknown field name or a DBNull code all return an
                ' empty string.
                strPC = Space(0)
            End Try

            'Return an empty String if it does not
            '
            Return strPC
        End Get
    End Property
    Public ReadOnly Property PrimaryKey() As Integer
        Get
            Dim intPK As Integer

            'Test and see if the Primary Key exists
            '
            Try
                intPK = CInt(CurrentRow(strPrimaryKeyFieldName))
            Catch
                ' Nothing assigned to an Integer is 0. A missing current row, an unknown field
                ' name or a DBNull key all return 0.
                intPK = Nothing
            End Try

            'Return a 0 if nothing. Don't want an empty record to appear
            'as if it has a valid Primary Key
            '
            Return intPK
        End Get
    End Property
    Public ReadOnly Property RecordCount() As Integer
        Get
            If IsNothing(bSource) = True Then
                ' Nothing returned as an Integer is 0.
                Return Nothing
            End If

            Return bSource.Count
        End Get
    End Property
    Public ReadOnly Property SortOrdersArray() As ArrayList
        Get
            Return aSortOrders
        End Get
    End Property
    Public ReadOnly Property TypeSearchesArray() As ArrayList
        Get
            Return aTypeSearches
        End Get
    End Property
#End Region
    'Methods for Database
    Public Function SaveRecord() As Boolean

        'Done to see if the row is a child of the ROHeaderTable. Since the parent of
        'the children in the ROAll class, it's fields are handled there. All the children
        'are handled here.
        '
        If localDT.TableName <> "ROHeaderTable" Then
            ' Closed data is never written. Pending edits are discarded and True is reported.
            ' ROHeaderTable skips this check.
            If bIsClosed = True Then
                UndoCommand()
                Return True
            End If
        End If

        'Reset the add flag. This delays the detail being added until after the
        'main table is added. This saves some validation problems and is just neater
        '
        bSource.EndEdit()

        ' The add flag is cleared only after a successful write.
        If UpdateTable() = True Then
            boolAddingRecord = False
            Return True
        End If
        Return False
    End Function
    Public Function UndoCommand() As Boolean
        'Reject the underlying datarow. This addresses data centric problems.
        '
        If Not IsNothing(CurrentRow) Then
            CurrentRow.Row.RejectChanges()
        End If
        bSource.CancelEdit()

        ' This discards every pending change in the table, not only the current row's. Added
        ' rows are removed.
        localDT.RejectChanges()
        bSource.DataSource = localDT.DefaultView

        'Added March 4, 2011, so that when a record is added, then bSource is cancelled, the
        '   BindingClass is unbound and no longer can be used. This corrects the error
        '
        If bSource.Position > 0 Then
            bSource.ResetCurrentItem()
        End If

        'Reset the add flag. This delays the detail being added until after the
        'main table is added. This saves some validation problems and is just neater
        '
        boolAddingRecord = False

        Return True
    End Function
    Public Sub EditCommand()

        'Reset the add flag. This delays the detail being added until after the
        'main table is added. This saves some validation problems and is just neater
        '
        boolAddingRecord = False
    End Sub
    Public Sub DeleteRecord()

        ' Closed data cannot be deleted, so the call does nothing.
        If bIsClosed = True Then
            Exit Sub
        End If

        boolAddingRecord = False
        ' The row is marked deleted and only leaves the database when UpdateTable sends it.
        bSource.RemoveCurrent()

        UpdateTable()

        RaiseEvent RecordCountChanged()

    End Sub
    Public Sub NewCommand()
        boolAddingRecord = True

        ' The new row stays pending until SaveRecord calls EndEdit, or until UndoCommand
        ' cancels it. The new row becomes the current one (Mono's AddNew leaves the position where
        ' it was, so the editor would bind, and a save overwrite, the row selected in the browse).
        bSource.Position = bSource.IndexOf(bSource.AddNew())
    End Sub
#Region "Prototypes for SQL Commands"

    Protected MustOverride Function GetBasicSelectCommand() As String
    Protected MustOverride Function GetSqlSelectCommand() As SqlCommand
    ''' <summary>
    ''' Must create localDT with the fields and types the commands use.
    ''' </summary>
    Protected MustOverride Sub CreateDataTable()
    Protected MustOverride Sub SqlDeleteCommand()
    Protected MustOverride Sub SqlInsertCommand()
    Protected MustOverride Sub SqlUpdateCommand()

#End Region

End Class
