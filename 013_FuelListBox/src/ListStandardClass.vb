''' <summary>
''' Base class for browsing the rows of one code table. It holds the connection, the filter,
''' sort-order and search-type choices, the current criteria and a record cap, and each concrete
''' class supplies its own SQL text and column layout. A caller sets ConnectionClass and then calls
''' InitializeDataClass, which stores the record filter and passes the form name to the derived
''' CreateFormName to fill the choice lists and current values. The derived command builders combine
''' Criteria (through SqlCriteria), the connection's SystemID and, where they use them,
''' CurrentFilter or MaxRecords. CreateTable, CreateDataGridView and SetBasicDataGrid shape the
''' DataTable and the grid that show the results.
''' </summary>
Public MustInherit Class ListStandardClass
    ''' <summary>
    ''' Must be assigned through ConnectionClass before SystemID or any derived command builder
    ''' runs, because they all read its SystemID.
    ''' </summary>
    Private clsConn As FuelConnection.ConnectionClass
    Protected clsColumns As New FuelStrings.SetBrowseColumns
    Protected clsSortOrders As New FuelStrings.SortOrders
    Protected clsFormNames As New FuelStrings.FormNames
    Protected clsFormLabels As New FuelStrings.FormLabels
    Protected clsMessageText As New FuelStrings.MessageText

    Protected dgView As New DataGridView


    Private strFilter As String = Space(0)
    Private strCriteria As String = Space(0)
    ''' <summary>
    ''' Row cap that derived browse queries may concatenate into a Top clause; there is no range
    ''' check on the setter.
    ''' </summary>
    Private intMaxRecords As Integer = 100

    'Collections to hold values to be placed in cboFilter, 
    'cboSortOrder and cboSearchType
    Private aFilters As New ArrayList
    Private aSortOrders As New ArrayList
    Private aTypeSearchs As New ArrayList

    Private strCurrentFilter As String = Space(0)
    Private strCurrentSortOrder As String = Space(0)
    Private strCurrentTypeSearch As String = Space(0)

    Private strFormName As String = Space(0)

    Protected bAllowAdd As Boolean = True
    Protected bStringCriteria As Boolean = True
    Private strBrowseFormTitle As String = Space(0)

    ' Record Filter to allow setting to only see 'Active' or 
    ' 'All' records in the forms initial state.
    Protected strRecordFilter As String = Space(0)

    'SortOrder Changed Event
    Protected Event SortOrderChanged()
    Public Property ConnectionClass() As FuelConnection.ConnectionClass
        Get
            ConnectionClass = clsConn
        End Get
        Set(ByVal value As FuelConnection.ConnectionClass)
            clsConn = value
        End Set
    End Property
    ''' <summary>
    ''' The company of the connection, for the command functions.
    ''' </summary>
    Protected ReadOnly Property SystemID() As Integer
        Get
            ' Throws NullReferenceException if ConnectionClass has not been set yet.
            Return clsConn.SystemID
        End Get
    End Property

    Public Property BrowseFormTitle() As String
        Get
            BrowseFormTitle = strBrowseFormTitle
        End Get
        Set(ByVal value As String)
            strBrowseFormTitle = value
        End Set
    End Property
    Public ReadOnly Property AllowAdd() As Boolean
        Get
            AllowAdd = bAllowAdd
        End Get
    End Property
    Public ReadOnly Property StringCriteria() As Boolean
        Get
            StringCriteria = bStringCriteria
        End Get
    End Property
    Public Property Criteria() As String
        Get
            Criteria = strCriteria

            ' In numeric mode the getter puts "0" in place of an empty or non-numeric criteria, so
            ' numeric lookups receive numeric text: "" gives "0", "7a" gives "0", and "45" stays
            ' "45". The stored strCriteria itself is never changed.
            If bStringCriteria = False Then
                If Criteria = Space(0) Then
                    Criteria = "0"
                Else
                    If Not IsNumeric(Criteria) Then
                        Criteria = "0"
                    End If
                End If
            End If
        End Get
        Set(ByVal value As String)
            strCriteria = value
        End Set
    End Property

    ' Criteria with single quotes doubled for use inside SQL string literals.
    Protected Function SqlCriteria() As String
        ' This reads through the Criteria getter, so the numeric "0" substitution happens first;
        ' for example, A'B becomes A''B and stays inside the quoted literal the builders wrap
        ' around it.
        SqlCriteria = Replace(Criteria, "'", "''")
    End Function

    ''' <summary>
    ''' The getter hands out the live list, so Add on the returned list changes this object's
    ''' choices; the setter replaces the list outright.
    ''' </summary>
    Public Property Filters() As ArrayList
        Get
            Filters = aFilters
        End Get
        Set(ByVal value As ArrayList)
            aFilters = value
        End Set
    End Property
    Public Property SortOrders() As ArrayList
        Get
            SortOrders = aSortOrders
        End Get
        Set(ByVal value As ArrayList)
            aSortOrders = value
        End Set
    End Property
    Public Property TypeSearchs() As ArrayList
        Get
            TypeSearchs = aTypeSearchs
        End Get
        Set(ByVal value As ArrayList)
            aTypeSearchs = value
        End Set
    End Property

    Public Property CurrentFilter() As String
        Get
            CurrentFilter = strCurrentFilter
        End Get
        Set(ByVal value As String)
            strCurrentFilter = value
        End Set
    End Property
    Public Property CurrentSortOrder() As String
        Get
            CurrentSortOrder = strCurrentSortOrder
        End Get
        Set(ByVal value As String)
            strCurrentSortOrder = value
            ' Raised on every assignment, even when the value is unchanged, and this includes the
            ' assignment a derived CreateFormName makes during initialization.
            RaiseEvent SortOrderChanged()
        End Set
    End Property
    Public Property CurrentTypeSearch() As String
        Get
            CurrentTypeSearch = strCurrentTypeSearch
        End Get
        Set(ByVal value As String)
            strCurrentTypeSearch = value
        End Set
    End Property

    Public Property FormName() As String
        Get
            FormName = strFormName
        End Get
        Set(ByVal value As String)
            strFormName = value
        End Set
    End Property

    Public Property MaxRecords() As Integer
        Get
            MaxRecords = intMaxRecords
        End Get
        Set(ByVal value As Integer)
            intMaxRecords = value
        End Set
    End Property

    Private bDefaultToUnknown As Boolean = True
    Public Property DefaultToUnknown() As Boolean
        Get
            DefaultToUnknown = bDefaultToUnknown
        End Get
        Set(ByVal value As Boolean)
            bDefaultToUnknown = value
        End Set
    End Property

    ''' <summary>
    ''' The record filter is stored before the derived CreateFormName runs, so the override can
    ''' already read strRecordFilter. Any exception is shown in an error box with the full exception
    ''' text and is not rethrown, so the caller gets no signal that setup failed.
    ''' </summary>
    Public Sub InitializeDataClass(ByVal strFormName As String, ByVal strSetRecordFilter As String)
        Try
            strRecordFilter = strSetRecordFilter
            CreateFormName(strFormName)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Overrides set FormName and BrowseFormTitle and append to the filter, sort-order and
    ''' search-type lists; because each call appends, a second InitializeDataClass call lists every
    ''' choice twice.
    ''' </summary>
    Public MustOverride Sub CreateFormName(ByVal value As String)

    ''' <summary>
    ''' Overrides add columns named after the aliases the command builders select (ID, Code, Active
    ''' and any extras).
    ''' </summary>
    Public MustOverride Sub CreateTable(ByVal dt As DataTable)

    Public MustOverride Sub CreateDataGridView(ByVal dg As DataGridView)

    ''' <summary>
    ''' Applies the shared grid behaviour: rows cannot be added, deleted or resized, selection
    ''' covers whole rows, headers auto-size, and alternate rows are light gray. Errors go to a
    ''' message box instead of the caller.
    ''' </summary>
    Public Sub SetBasicDataGrid(ByVal dg As DataGridView)
        Try
            Dim cs As New DataGridViewCellStyle

            dg.AllowUserToOrderColumns = False
            dg.AllowUserToResizeColumns = True
            dg.AllowUserToResizeRows = False
            dg.AllowUserToAddRows = False
            dg.AllowUserToDeleteRows = False
            dg.BorderStyle = BorderStyle.Fixed3D
            dg.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            dg.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
            dg.GridColor = Color.Blue
            ' With auto-generation off, the grid shows only the columns a subclass adds in
            ' CreateDataGridView, even when the bound table has more.
            dg.AutoGenerateColumns = False
            dg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize

            dg.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft

            dg.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            
            cs.BackColor = Color.LightGray
            dg.AlternatingRowsDefaultCellStyle = cs
        Catch ex As Exception
            MessageBox.Show(ex.ToString, clsMessageText.ErrorTitle, _
                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Each function only returns SQL text and the caller executes it. Criteria acts as the current
    ''' code: First and Last ignore it, Next and Previous look for the nearest code past it, Code
    ''' matches it exactly, and Typing and Browse start at it.
    ''' </summary>
    Public MustOverride Function CodeCommand() As String
    Public MustOverride Function FirstCommand() As String
    Public MustOverride Function LastCommand() As String

    Public MustOverride Function PreviousCommand() As String

    Public MustOverride Function NextCommand() As String

    Public MustOverride Function InsertCommand() As String

    Public MustOverride Function BrowseCommand() As String
    Public MustOverride Function TypingCommand() As String
End Class
