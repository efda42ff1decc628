''' <summary>
''' Shows a lookup grid over one query result so the user can pick a row, and after closing exposes
''' that row's trimmed "Code" column through the Code property. InitializeBrowseWindow must run
''' before the form loads, because Load and most handlers use clsListBox and clsConn, which only
''' that method assigns. Load points the shared SqlCommand at the connection and transaction, fills
''' localDT through LoadRecord and binds it via bSource to dgView. Pressing Enter in txtCriteria
''' passes the typed text and the three combo selections to the list class, which supplies the
''' SELECT text, and then refills the same DataTable. The arrow and page keys move bSource's
''' position, and FormClosing copies the current row's Code before it drops the form's references.
''' </summary>
Public Class BrowseForm
    ''' <summary>
    ''' Supplies the filter, sort order and type-search lists, the query text, the grid layout and
    ''' the StringCriteria mode that decides whether the criteria box takes numbers or text.
    ''' </summary>
    Private clsListBox As ListStandardClass

    Private clsMessageText As New FuelStrings.MessageText
    Private clsButtonLabels As New FuelStrings.ButtonLabels
    Private clsConn As FuelConnection.ConnectionClass
    ''' <summary>
    ''' The adapter and cmdBrowse are reused for every query; only CommandText and Transaction
    ''' change between fills.
    ''' </summary>
    Private sqlDA As New SqlClient.SqlDataAdapter
    Private localDT As New DataTable
    Private cmdBrowse As New SqlClient.SqlCommand
    ''' <summary>
    ''' Sits between localDT and dgView; its Current row drives row navigation and becomes the Code
    ''' result.
    ''' </summary>
    Private WithEvents bSource As New BindingSource
    Private intSystemID As Integer = 0
    Private strFormName As String = Space(0)
    ''' <summary>
    ''' Set in KeyDown and read in the KeyPress that follows for the same key, because KeyDown sees
    ''' the key code but only KeyPress can cancel the typed character.
    ''' </summary>
    Private nonNumberKeyPressed As Boolean = False
    Private strCriteria As String = Space(0)
    ''' <summary>
    ''' Default limit, also used as the fallback whenever the entered value is zero or not numeric.
    ''' </summary>
    Private intMaxRecords As Integer = 100
    Private strFieldName As String = Space(0)
    Private strIDName As String = Space(0)
    Private strTableName As String = Space(0)
    Private strFormText As String = Space(0)
    Private strSortName As String = Space(0)
    Private strRoot As String = Space(0)
    ''' <summary>
    ''' Holds the result read through Code; it stays empty until the form closes.
    ''' </summary>
    Private strCode As String = Space(0)


    Private Sub txtCriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriteria.KeyDown
        ' This local hides the field of the same name, so the search text reaches the list class
        ' only through clsListBox.Criteria.
        Dim strCriteria As String
        Try
            Select Case e.KeyValue
                Case Keys.Enter
                    'using criteria entered select a filter, index, etc.
                    strCriteria = txtCriteria.Text
                    strCriteria = strCriteria.Trim
                    strCriteria = strCriteria.ToUpper
                    ' After Trim and ToUpper, " o'neil " becomes "O NEIL"; quotes are replaced
                    ' here as well because pasted text gets past the key filter below.
                    strCriteria = strCriteria.Replace("'", " ")
                    If clsListBox.StringCriteria = False Then
                        ' The raw box text is checked, so in numeric mode "12a" is searched as "0"
                        ' instead of failing.
                        If IsNumeric(txtCriteria.Text) = False Then
                            txtCriteria.Text = "0"
                            strCriteria = "0"
                        End If
                    End If
                    clsListBox.Criteria = strCriteria
                    LoadRecord()
                    ' Resets the box to the empty value for its mode so the next search starts
                    ' fresh.
                    If clsListBox.StringCriteria Then
                        txtCriteria.Text = Space(0)
                    Else
                        txtCriteria.Text = "0"
                    End If
                    txtCriteria.Focus()
                    txtCriteria.SelectAll()
                ' Down and Up move one row, PageDown and PageUp jump to the last and first rows;
                ' e.Handled keeps the text box from acting on these keys itself.
                Case Keys.Down
                    NextCommand()
                    txtCriteria.SelectAll()
                    e.Handled = True
                Case Keys.Up
                    PreviousCommand()
                    txtCriteria.SelectAll()
                    e.Handled = True
                Case Keys.PageDown
                    LastCommand()
                    txtCriteria.SelectAll()
                    e.Handled = True
                Case Keys.PageUp
                    FirstCommand()
                    txtCriteria.SelectAll()
                    e.Handled = True
                Case Else
                    Select Case clsListBox.StringCriteria
                        Case False
                            Select Case e.KeyCode
                                ' In numeric mode only digits, Delete and Backspace get through;
                                ' every other key, including minus, the decimal point and Left and
                                ' Right, is suppressed with a beep.
                                Case Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.Delete, Keys.Back
                                    'allow key to go through for numberic field
                                Case Else
                                    e.SuppressKeyPress = True
                                    Beep()
                            End Select
                        Case Else
                            Select Case e.KeyValue
                                ' Blocking Keys.OemQuotes keeps single quotes out of string
                                ' criteria as they are typed.
                                Case Keys.OemQuotes
                                    e.SuppressKeyPress = True
                                    Beep()
                            End Select
                    End Select
            End Select

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' KeyDown only classifies the key; Enter is not flagged, and it moves focus to the criteria
    ''' box, which causes the Validated handler below to commit the value.
    ''' </summary>
    Private Sub MaxRecordsToolStripTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MaxRecordsToolStripTextBox.KeyDown
        Try
            'Setup Flag for Keyboard Check (No Alpha Characters)
            nonNumberKeyPressed = False
            'Check for Integer Values from Numeric Keypad or Keyboard
            Select Case e.KeyCode
                Case Keys.D0, Keys.D1, Keys.D2, Keys.D3, Keys.D4, Keys.D5, Keys.D6, Keys.D7, Keys.D8, Keys.D9, Keys.NumPad0, Keys.NumPad1, Keys.NumPad2, Keys.NumPad3, Keys.NumPad4, Keys.NumPad5, Keys.NumPad6, Keys.NumPad7, Keys.NumPad8, Keys.NumPad9, Keys.Back
                Case Keys.Enter
                    txtCriteria.Focus()
                Case Else
                    'Set Flag for Keyboard 
                    nonNumberKeyPressed = True
            End Select
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub MaxRecordsToolStripTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MaxRecordsToolStripTextBox.KeyPress
        Try
            'Check for Alpha Characters, Ignore Keystroke if Present
            If nonNumberKeyPressed = True Then
                e.Handled = True
                Beep()
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' The value is normalised: "250" gives 250, while "0", blank or "abc" give 100, and the box is
    ''' rewritten so it shows the limit actually in use.
    ''' </summary>
    Private Sub MaxRecordsToolStripTextBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MaxRecordsToolStripTextBox.Validated
        Try
            'Update Max Records Display Label
            If IsNumeric(MaxRecordsToolStripTextBox.Text) Then
                If CInt(MaxRecordsToolStripTextBox.Text) <> 0 Then
                    intMaxRecords = CInt(MaxRecordsToolStripTextBox.Text)
                Else
                    intMaxRecords = 100
                End If
            Else
                intMaxRecords = 100
            End If
            MaxRecordsToolStripTextBox.Text = intMaxRecords.ToString
            ' This only hands the limit to the list class; the grid is not refilled until the next
            ' search.
            clsListBox.MaxRecords = intMaxRecords
            txtCriteria.Focus()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub cmbTypeSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTypeSearch.KeyDown
        ' Enter in a combo box sends the user back to the criteria box, where Enter runs the
        ' search.
        If e.KeyCode = Keys.Enter Then
            txtCriteria.Focus()
        End If
    End Sub
    Private Sub cmbTypeSearch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTypeSearch.SelectedIndexChanged
        Try
            ' Only records the choice; no query runs until Enter is pressed in the criteria box.
            clsListBox.CurrentTypeSearch = cmbTypeSearch.Text
            txtCriteria.Focus()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub cmbSortOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSortOrder.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtCriteria.Focus()
        End If
    End Sub
    Private Sub cmbSortOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedIndexChanged
        Try
            clsListBox.CurrentSortOrder = cmbSortOrder.Text
            ' StringCriteria is read after the new sort order has been assigned, so the box is
            ' reset for the mode the list class now reports: right aligned with "0" for numeric,
            ' left aligned and empty for text.
            If clsListBox.StringCriteria = False Then
                txtCriteria.TextBoxTextAlign = HorizontalAlignment.Right
                txtCriteria.Text = "0"
            Else
                txtCriteria.TextBoxTextAlign = HorizontalAlignment.Left
                txtCriteria.Text = Space(0)
            End If
            txtCriteria.Focus()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Private Sub cmbFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFilter.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtCriteria.Focus()
        End If
    End Sub
    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilter.SelectedIndexChanged
        Try
            clsListBox.CurrentFilter = cmbFilter.Text
            txtCriteria.Focus()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Runs on every close, including a double-click on the grid; the result set must contain a
    ''' "Code" column, and when there is no current row (for example after an empty search) Code
    ''' returns empty.
    ''' </summary>
    Private Sub BrowseForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim r As DataRowView
        Try
            If Not IsNothing(bSource.Current) Then
                r = CType(bSource.Current, DataRowView)
                strCode = Trim(CStr(r.Item("Code")))
            Else
                strCode = Space(0)
            End If
            r = Nothing

            ' From here on the form cannot be reused without calling InitializeBrowseWindow again.
            clsListBox = Nothing
            clsMessageText = Nothing
            clsButtonLabels = Nothing
            clsConn = Nothing
            sqlDA = Nothing
            localDT = Nothing
            cmdBrowse = Nothing
            bSource = Nothing

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub BrowseForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dgCol As DataGridViewColumn
        Try
            ' The command needs its connection and transaction before LoadRecord runs the first
            ' fill.
            cmdBrowse.Connection = clsConn.SQLConnection
            cmdBrowse.Transaction = clsConn.SQLTransaction
            sqlDA.SelectCommand = cmdBrowse
            Me.Text = clsListBox.BrowseFormTitle
            LoadRecord()
            ' Binding happens once; later searches refill this same DataTable, so the grid follows
            ' without being rebound.
            bSource.DataSource = localDT
            clsListBox.SetBasicDataGrid(dgView)
            clsListBox.CreateDataGridView(dgView)
            ' Header clicks cannot reorder the rows, so the displayed order comes only from the
            ' query built for the chosen sort order.
            For Each dgCol In dgView.Columns
                dgCol.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgView.DataSource = bSource

            If clsListBox.StringCriteria = False Then
                txtCriteria.Text = "0"
            Else
                txtCriteria.Text = Space(0)
            End If

            dgCol = Nothing

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Enforces a minimum size of 650 by 400 by snapping back whenever the form is resized below
    ''' it.
    ''' </summary>
    Private Sub BrowseForm_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Try
            If Me.Width < 650 Then
                Me.Width = 650
            End If
            If Me.Height < 400 Then
                Me.Height = 400
            End If

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' The clicked row is already current in bSource, so FormClosing records it as the choice.
    ''' </summary>
    Private Sub dgView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgView.DoubleClick
        Try
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Focus is handed straight back so keystrokes always land in the criteria box, where the arrow
    ''' and page keys do the grid navigation.
    ''' </summary>
    Private Sub dgView_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgView.GotFocus
        Try
            If Not IsNothing(txtCriteria) Then
                txtCriteria.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub btnFirst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        FirstCommand()
    End Sub
    Private Sub btnLast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLast.Click
        LastCommand()
    End Sub
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextCommand()
    End Sub
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        PreviousCommand()
    End Sub

    ''' <summary>
    ''' These wrappers are shared by the buttons and the criteria-box keys; BindingSource keeps its
    ''' position within the rows, so Next on the last row leaves it there.
    ''' </summary>
    Protected Sub FirstCommand()
        Try
            bSource.MoveFirst()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Protected Sub PreviousCommand()
        Try
            bSource.MovePrevious()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Protected Sub NextCommand()
        Try
            bSource.MoveNext()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Protected Sub LastCommand()
        Try
            bSource.MoveLast()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub LoadRecord()
        Try
            ' All three combo boxes are re-read so the query matches what is on screen, not only
            ' the last change event.
            clsListBox.CurrentFilter = cmbFilter.Text
            clsListBox.CurrentTypeSearch = cmbTypeSearch.Text
            clsListBox.CurrentSortOrder = cmbSortOrder.Text

            cmdBrowse.CommandText = clsListBox.BrowseCommand()
            ' Reassigned on each fill so the command uses whatever transaction clsConn holds at
            ' that moment.
            cmdBrowse.Transaction = clsConn.SQLTransaction
            ' Clearing rows rather than creating a new table keeps the existing bSource and grid
            ' binding intact; Fill then adds the new result rows to the same columns.
            localDT.Rows.Clear()
            sqlDA.Fill(localDT)

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the caption texts from the button label strings into the four tool labels.
    ''' </summary>
    Private Sub SetFormLabels()
        Try
            lblCriteria.Text = clsButtonLabels.toolCriteria
            lblFilter.Text = clsButtonLabels.toolFilter
            lblSortOrder.Text = clsButtonLabels.toolSortOrder
            lblTypeSearch.Text = clsButtonLabels.toolTypeSearch
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Empty until the form closes; after that it holds the trimmed Code of the row that was
    ''' current at closing.
    ''' </summary>
    Public ReadOnly Property Code() As String
        Get
            Return strCode
        End Get
    End Property
    ''' <summary>
    ''' Must be called before the form is shown; the list class is stored first because setting each
    ''' SelectedIndex to 0 fires that combo box's change handler, which writes the selection
    ''' straight into clsListBox.
    ''' </summary>
    Public Sub InitializeBrowseWindow(ByVal localListClass As ListStandardClass, ByVal localSystemID As Integer, ByVal localFormName As String, ByVal localConnectionClass As FuelConnection.ConnectionClass)
        Dim str As String
        Try
            clsListBox = localListClass
            intSystemID = localSystemID
            strFormName = localFormName
            clsConn = localConnectionClass
            'Load Filters to ComboBox and Set Initial Index
            cmbFilter.Items.Clear()
            For Each str In clsListBox.Filters
                cmbFilter.Items.Add(str)
            Next
            ' An empty Filters list makes this assignment throw, and the error lands in the
            ' message box below, so the remaining combo boxes are then left unfilled.
            cmbFilter.SelectedIndex = 0

            'Load Sort Orders to ComboBox and Set Initial Index
            cmbSortOrder.Items.Clear()
            For Each str In clsListBox.SortOrders
                cmbSortOrder.Items.Add(str)
            Next
            cmbSortOrder.SelectedIndex = 0

            'Load Type Searches to ComboBox and Set Initial Index
            cmbTypeSearch.Items.Clear()
            For Each str In clsListBox.TypeSearchs
                cmbTypeSearch.Items.Add(str)
            Next
            cmbTypeSearch.SelectedIndex = 0


        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
End Class
