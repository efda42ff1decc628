Imports FuelStandardClass

''' <summary>
''' Browse panel built on StandardBrowseControl. Subclasses supply the report through
''' CreateReportClass and GetReportCriteria and the custom action through SpecialButtonClicked. Rows
''' are fetched only on ENTER in the criteria box; changing the sort order or filter clears the
''' grid. Button states are recomputed by SetToolBar when the row count changes and when the control
''' is shown or hidden.
''' </summary>
Public Class MainBrowseControl
    Inherits FuelStdBrowseCtrl.StandardBrowseControl

    ' The private member variables.
    Private bBadKeyPressed As Boolean = False
    Private bHasPrintButton As Boolean = False
    Private bHasSpecialButton As Boolean = False
    ''' <summary>
    ''' The default True keeps Preview and Print available when there are no rows.
    ''' </summary>
    Private bHasPrintWhenZeroRecords As Boolean = True
    ''' <summary>
    ''' 0 text, 1 number, 2 date, as set by TypeCriteria.
    ''' </summary>
    Private intTypeCriteria As Integer = 0
    Private strCompanyName As String = Space(0)
    Private strReportName As String = Space(0)
    Private strUserName As String = Space(0)
    Private clsDateFunctions As New FuelShared.DateValidationFunctions

    ' Events for the programmer to initialize the column
    ' sorting and grouping of the underlying report. Also
    ' add events for populating combo boxes.
    Protected Event CreateReportClass()
    Protected Event GetReportCriteria()
    Protected Event SpecialButtonClicked()
    Protected Event SortOrderChanged(ByVal value As String)
    Protected Event FilterChanged(ByVal value As String)
    Protected Event CellFormatting(ByVal dg As DataGridView)

    ' Fills the single column - dataView.
    Protected Sub FillTable()

        Dim strTemp As String = Space(0)

        Try

            ' Set the wait cursor.
            Cursor = Cursors.WaitCursor

            ' Add all the columns from the table into the 
            ' data grid.
            clsData.SortOrder = cmbSortOrder.Text
            clsData.Filter = cmbFilter.Text
            clsData.TypeSearch = cmbTypeSearch.Text

            clsData.MaxRecords = CurrentMaxRecords
            strTemp = txtCriteria.Text
            ' A single quote becomes two so a typed quote stays a literal character inside a SQL
            ' string; JOE'S is passed as JOE''S. Only the copy handed to clsData changes.
            strTemp = strTemp.Replace("'", "''")
            clsData.Criteria = strTemp
            clsData.FillTable()

            ' NOTE:  For now, numeric and date values will
            ' select from the table. For numeric until we find
            ' a way to put trailing zeros as Decimal(.2)
            Select Case intTypeCriteria
                Case 1
                    txtCriteria.Text = "0"
                Case 2
                    txtCriteria.Text = clsDateFunctions.ValidDate.ToShortDateString
                Case Else
                    txtCriteria.Text = Space(0)
            End Select

            ' If there's something in the criteria textbox, then
            ' select it.
            txtCriteria.SelectAll()

            ' Set the bind source.
            dataView.DataSource = clsData.BindSource
            dataView.ScrollBars = ScrollBars.Both


        Catch excpSQL As SqlClient.SqlException

            ' Show SqlException. Should be a formatted error
            ' from MS-SQL.
            clsData.TableRejectChanges()
            MessageBox.Show(clsMessageText.ErrorMessage() & excpSQL.Message & vbCrLf & vbCrLf & clsMessageText.ErrorMessage() & excpSQL.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Catch excp As Exception

            ' Oops. Not good.
            clsData.TableRejectChanges()
            MessageBox.Show(clsMessageText.ErrorMessage() & excp.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        Finally

            ' Set the default cursor for app
            Cursor = Cursors.Default

        End Try

    End Sub

    ' Preview a report.
    Private Sub PreviewCommand(ByVal bToPrinter As Boolean)

        Try

            Cursor = Cursors.WaitCursor

            ' Set the report object and print.
            If IsNothing(clsReport) Then
                MessageBox.Show(clsMessageText.NoReportMessage, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                ' Exit Sub inside Try still runs Finally, so the cursor is reset.
                Exit Sub
            Else

                ' Ask subclass to connect the report criteria
                ' with the information from the screen.
                RaiseEvent GetReportCriteria()
                clsReport.OwnerForm = ParentForm
                clsReport.ConnectionClass = ConnectionClass
                clsReport.FormName = strReportName
                clsReport.GenerateReport(bToPrinter)
            End If

        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(clsMessageText.ErrorMessage & excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally

            ' No matter what happens, reset the wait cursor.
            Cursor = Cursors.Default

        End Try

    End Sub

    ' Respond to a special button call.
    Private Sub SpecialCommand()

        Try

            ' Call the subclass to execute the special 
            ' button action.
            ConnectionClass.CreateSQLTransaction()
            RaiseEvent SpecialButtonClicked()
            ConnectionClass.CommitSQLTransaction()

        Catch excpGeneral As Exception

            ' Oops. Not good.
            ConnectionClass.RollBackTransaction()
            MessageBox.Show(clsMessageText.ErrorMessage & excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally

            ' Make sure to destroy the transaction object.
            ConnectionClass.DisposeSQLTransaction()

        End Try

    End Sub

    ' Handle-level behavior.
    Private Sub MainBrowseControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clsDateFunctions = Nothing
    End Sub

    ' Respond when the control receives the focus so that 
    ' the text box receives it.
    Private Sub MainBrowseControl_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        txtCriteria.Focus()
    End Sub

    ' Respond with the underlying class registers a change in record count.
    Private Sub clsData_RecordCountChanged() Handles clsData.RecordCountChanged
        Try
            ' Set the record count label
            If Me.Visible Then
                SetToolBar()
                If clsData.RecordCount > 0 Then
                    ' Position is zero-based, so the first of 12 rows shows as "Record:  1 of 12".
                    ' The test reads clsData.RecordCount while the text shows RecordCount.
                    lblRecordCount.Text = "Record:  " & (clsData.Position + 1).ToString & " of " & RecordCount.ToString
                Else
                    lblRecordCount.Text = clsMessageText.RecordCount
                End If
            End If
        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(clsMessageText.ErrorMessage & excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try

    End Sub

    ' Remove the sort order from the columns.
    Private Sub MainBrowseControl_RemoveColumnSort() Handles Me.RemoveColumnSort

        ' unset the column sort capabalities of the 
        ' data grid.
        Dim dgCol As DataGridViewColumn
        For Each dgCol In dataView.Columns
            ' Header clicks never reorder rows; order comes from the sort order box and the next
            ' fill.
            dgCol.SortMode = DataGridViewColumnSortMode.NotSortable
        Next dgCol

    End Sub

    ' Set the labels of the buttons for the system. Currently
    ' the code is for a MSSql system.
    Private Sub MainBrowseControl_SetControlLabels() Handles Me.SetControlLabels

        lblCriteria.Text = clsButtonLabels.toolCriteria()
        lblSortOrder.Text = clsButtonLabels.toolSortOrder()
        lblFilter.Text = clsButtonLabels.toolFilter()
        lblTypeSearch.Text = clsButtonLabels.toolTypeSearch()
        lblMaxRecords.Text = clsButtonLabels.toolMaxRecords()
        lblMoveRecords.Text = clsButtonLabels.toolMoveRecords()
        btnNew.Text = clsButtonLabels.NewButton()
        btnEdit.Text = clsButtonLabels.EditButton()
        btnDelete.Text = clsButtonLabels.DeleteButton()
        btnPreview.Text = clsButtonLabels.PreviewButton()
        btnPrint.Text = clsButtonLabels.PrintButton()
        btnHelp.Text = clsButtonLabels.HelpButton()
        btnNew.ToolTipText = clsButtonLabels.NewTip()
        btnEdit.ToolTipText = clsButtonLabels.EditTip()
        btnDelete.ToolTipText = clsButtonLabels.DeleteTip()
        btnPreview.ToolTipText = clsButtonLabels.PreviewTip()
        btnPrint.ToolTipText = clsButtonLabels.PrintTip()
        btnHelp.ToolTipText = clsButtonLabels.HelpTip()
        btnFirst.ToolTipText = clsButtonLabels.FirstTip()
        btnPrevious.ToolTipText = clsButtonLabels.PreviousTip()
        btnNext.ToolTipText = clsButtonLabels.NextTip()
        btnLast.ToolTipText = clsButtonLabels.LastTip()

        lblRecordCount.Text = clsMessageText.RecordCount()

    End Sub

    ' Run the initialization routine.
    Private Sub mainBrowseControl_StandardInitialization() Handles Me.StandardInitialization

        ' Align the user controls.
        panelSearch.Parent = Me
        panelSearch.Dock = DockStyle.Left
        toolBrowse.Parent = Me
        toolBrowse.Dock = DockStyle.Top
        toolBrowse.TabStop = False
        txtCriteria.Focus()

        ' Align the data grid.
        dataView.Parent = Me
        ' The grid is docked Fill and then brought to the front so it is laid out last and takes
        ' only the space the top toolbar and the left search panel leave; further back in the
        ' z-order it would be docked first and slide under them.
        dataView.Dock = DockStyle.Fill
        dataView.BringToFront()
        SetBasicDataGrid(dataView)

        ' Ask the subclass to create the report class.
        RaiseEvent CreateReportClass()

        ' Set the enable properties of the control.
        Enabled = True
        Visible = True
        BringToFront()
        SetToolBar()

    End Sub

    ' Handle double-click on the control.
    Private Sub dataView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dataView.DoubleClick
        Dim intHeaderHeight As Integer = dataView.ColumnHeadersHeight
        ' e must be a MouseEventArgs here, or CType throws InvalidCastException. On an empty grid
        ' only a double-click below the column headers opens a new record.
        Dim intY As Integer = CType(e, System.Windows.Forms.MouseEventArgs).Y
        If dataView.RowCount > 0 Then
            EditCommand()
        Else
            If intY > intHeaderHeight Then
                NewCommand()
            End If
        End If
    End Sub

    ' Respond when the control receives the focus so that 
    ' the text box receives it.
    Private Sub dataView_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles dataView.GotFocus
        ' The grid has TabStop off; focus landing on it goes to the criteria box so arrow and page
        ' keys keep driving navigation through its KeyDown.
        txtCriteria.Focus()
    End Sub

    ' Handle double-click on the control.
    Private Sub dataView_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dataView.CellDoubleClick
        ' RowIndex is -1 for the column header row, so double-clicking a header opens a new record
        ' and double-clicking a data row edits it.
        If e.RowIndex >= 0 Then
            EditCommand()
        Else
            NewCommand()
        End If
    End Sub

    ' Set the report name for the report.
    Public WriteOnly Property ReportName() As String
        Set(ByVal Value As String)
            strReportName = Value
        End Set
    End Property

    ' Set the report class for the report.
    Protected Property ReportClass() As FuelStdReport.ReportClass
        Get
            Return clsReport
        End Get
        Set(ByVal Value As FuelStdReport.ReportClass)
            clsReport = Value
        End Set
    End Property

    ' Determines whether to show the special button.
    Public WriteOnly Property HasSpecialButton() As Boolean
        Set(ByVal Value As Boolean)
            ' Ignored on read-only windows. The button starts disabled; SetToolBar decides its
            ' enabled state.
            If Not IsReadOnly Then
                bHasSpecialButton = Value
                btnSpecial.Enabled = False
                btnSpecial.Visible = Value
                btnSpecialSep.Visible = Value
            End If
        End Set
    End Property

    ' Determines whether to show the new button.
    Public WriteOnly Property HasNewButton() As Boolean
        Set(ByVal Value As Boolean)
            ' Ignored on read-only windows. The button starts disabled; SetToolBar decides its
            ' enabled state.
            If Not IsReadOnly Then
                bHasNewButton = Value
                btnNew.Enabled = False
                btnNew.Visible = Value
            End If
        End Set
    End Property

    ' Determines whether to show the delete button.
    Public WriteOnly Property HasDeleteButton() As Boolean
        Set(ByVal Value As Boolean)
            If Not IsReadOnly Then
                ' Ignored on read-only windows. Enabled follows Value here until SetToolBar
                ' recalculates it by row count.
                bHasDeleteButton = Value
                btnDelete.Enabled = Value
                btnDelete.Visible = Value
            End If
        End Set
    End Property

    ' Determines whether to show the print button.
    Public WriteOnly Property HasPrintButton() As Boolean
        Set(ByVal Value As Boolean)
            If Not IsReadOnly Then
                bHasPrintButton = Value
                If bHasPrintWhenZeroRecords And RecordCount = 0 Then
                    btnPrint.Enabled = Value
                Else
                    btnPrint.Enabled = False
                End If
                ' Visibility follows Value; every SetToolBar branch recalculates Enabled.
                btnPrint.Visible = Value
            End If
        End Set
    End Property

    ' Determines tip value for the special button.
    Public WriteOnly Property SpecialButtonToolTip() As String
        Set(ByVal Value As String)
            btnSpecial.ToolTipText = Value
        End Set
    End Property

    ' Determines text value for the special button.
    Public WriteOnly Property SpecialButtonText() As String
        Set(ByVal Value As String)
            btnSpecial.Text = Value
        End Set
    End Property

    ' Sets an integer value that determines whether or not
    ' to parse the text box for either number, data or 
    ' unstructured text. The new integer values are:
    ' 0 - Unstructured text
    ' 1 - Strictly a number
    ' 2 - Strictly a date
    Public WriteOnly Property TypeCriteria() As Integer
        Set(ByVal Value As Integer)
            ' Values other than 0, 1 or 2 are stored but leave the box unchanged; elsewhere they
            ' act as text with no key filtering or ENTER validation.
            intTypeCriteria = Value
            Select Case Value
                Case 0 'text
                    txtCriteria.TextBoxTextAlign = HorizontalAlignment.Left
                    txtCriteria.Text = Space(0)
                Case 1 'number
                    txtCriteria.TextBoxTextAlign = HorizontalAlignment.Right
                    txtCriteria.Text = "0"
                Case 2 'date
                    txtCriteria.TextBoxTextAlign = HorizontalAlignment.Left
                    txtCriteria.Text = Now.ToShortDateString
            End Select
        End Set

    End Property

    ' Determines whether to enable the print button.
    Public WriteOnly Property HasPrintWhenZeroRecords() As Boolean
        Set(ByVal Value As Boolean)
            bHasPrintWhenZeroRecords = Value
            ' Preview and Print are disabled only when the flag is off and there are no rows;
            ' Print is re-enabled only if the window has a print button.
            If Not Value And RecordCount = 0 Then
                btnPreview.Enabled = False
                btnPrint.Enabled = False
            Else
                btnPreview.Enabled = True
                If bHasPrintButton Then
                    btnPrint.Enabled = True
                End If
            End If
        End Set
    End Property

    ' Determines whether to enable a control and fill the
    ' data grid.
    Public Sub MakeActiveControl(ByVal bEnable As Boolean)

        Try

            If Not bEnable Then

                ' Hide the main browse control.
                dataView.DataSource = Nothing
                Visible = False
                Enabled = False
                SendToBack()
                ' SetToolBar runs after Enabled = False, so it always takes the disabled branch
                ' here.
                SetToolBar()

            Else

                ' Enable the main browse control and search.
                dataView.DataSource = clsData.BindSource
                dataView.ScrollBars = ScrollBars.Both
                Visible = True
                Enabled = True
                BringToFront()
                ' SetToolBar runs after Enabled = True, so the choice falls to IsReadOnly,
                ' IsClosed or the browse toolbar.
                SetToolBar()
                ' NOTE:  For now, numeric and date values will
                ' select from the table. For numeric until we find
                ' a way to put trailing zeros as Decimal(.2)
                Select Case intTypeCriteria
                    Case 1
                        txtCriteria.Text = "0"
                    Case 2
                        txtCriteria.Text = Now.ToShortDateString
                    Case Else
                        txtCriteria.Text = Space(0)
                End Select

                ' Set focus to the criteria textbox.
                txtCriteria.Focus()

            End If

        Catch excpGeneral As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''' <summary>
    ''' Reached only when Ctrl is the sole modifier, since e.Modifiers must equal Keys.Control;
    ''' Ctrl+Shift combinations never get here. Ctrl with N, E or V, P, or X acts only while the
    ''' matching toolbar button is enabled, so the keyboard follows the same rules as SetToolBar.
    ''' </summary>
    Private Function ProcessControlKey(ByVal e As System.Windows.Forms.KeyEventArgs) As Boolean

        Select Case e.KeyCode

            Case Keys.N
                ' ALT-N - New.
                If btnNew.Enabled Then
                    NewCommand()
                End If

            Case Keys.E, Keys.V
                ' ALT-E - Edit.
                ' ALT-V - View.
                If btnEdit.Enabled Then
                    EditCommand()
                End If

            Case Keys.P
                ' ALT-P - Preview.
                If btnPreview.Enabled Then
                    PreviewCommand(False)
                End If

            Case Keys.X
                ' ALT-X - Delete.
                If btnDelete.Enabled Then
                    DeleteCommand()
                End If

        End Select

    End Function

    ' When the criteria text box receives the focus.
    Private Sub txtCriteria_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCriteria.GotFocus

        ' Select the text.
        txtCriteria.SelectionStart = 0
        txtCriteria.SelectAll()

    End Sub

    ' Fill the table when the user presses the ENTER key
    Private Sub txtCriteria_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCriteria.KeyDown

        Try
            ' Reset on every KeyDown; the KeyPress for the same key runs afterwards and reads this
            ' flag to decide whether to swallow the character.
            bBadKeyPressed = False
            ' Deal with bad criteria. First of all, define 
            ' which keys are processed. 
            If e.Modifiers = Keys.Control Then

                ' Control keys to manipulate the window.
                ProcessControlKey(e)
                ' The Ctrl combination is flagged so the following KeyPress swallows its character
                ' instead of typing it into the box.
                e.Handled = True
                bBadKeyPressed = True

            Else

                Select Case e.KeyCode

                    ' When the user presses the F5 key, then 
                    ' raise the special button clicked event.
                    Case Keys.F5
                        ' While the special button is disabled, F5 gets no special handling.
                        If btnSpecial.Enabled Then
                            SpecialCommand()
                            e.Handled = True
                            bBadKeyPressed = True
                        Else
                            Exit Select
                        End If

                    Case Keys.Return
                        ' When the user presses the ENTER key, then
                        ' do a filltable.
                        If intTypeCriteria = 2 Then
                            ' Range checking is switched off before the typed date is checked on
                            ' ENTER. The Validating handler does not set this property.
                            clsDateFunctions.ValidateDateRange = False
                            clsDateFunctions.ValidateDateString(txtCriteria.Text)
                            If clsDateFunctions.IsValidDate Then
                                ' The box is rewritten with UniversalDate before FillTable copies
                                ' it into the criteria.
                                txtCriteria.Text = clsDateFunctions.UniversalDate
                            Else
                                ' Oops. Not good.
                                MessageBox.Show(clsMessageText.CriteriaDateErrorMessage, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                ' Leaves without filling, so the grid keeps its current rows.
                                e.Handled = True
                                Exit Sub
                            End If
                        ElseIf intTypeCriteria = 1 Then
                            ' Non-numeric text, including an empty box, is reset to "0" and no
                            ' fill is done.
                            If Not IsNumeric(txtCriteria.Text) Then
                                txtCriteria.Text = "0"
                                e.Handled = True
                                MessageBox.Show(clsMessageText.CriteriaNumberError, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                                Exit Sub
                            End If
                        End If

                        FillTable()

                    Case Keys.Down
                        ' When the user presses the down-arrow key, then
                        ' move to the next record.
                        NextCommand()
                        ' Reselects the text so the next typed character replaces it.
                        txtCriteria.SelectAll()
                        e.Handled = True

                    Case Keys.Up
                        ' When the user presses the up-arrow key, then
                        ' move to the previous record.
                        PreviousCommand()
                        txtCriteria.SelectAll()
                        e.Handled = True

                    ' Keys.Next is Page Down and Keys.Prior is Page Up.
                    Case Keys.Next
                        ' When the user presses the pg-down arrow key,
                        ' then move to the last record.
                        LastCommand()
                        txtCriteria.SelectAll()
                        e.Handled = True

                    Case Keys.Prior
                        ' When the user presses the pg-up arrow key,
                        ' then move to the first record.
                        FirstCommand()
                        txtCriteria.SelectAll()
                        e.Handled = True

                    Case Keys.Left, Keys.Right
                        ' Allow the user to switch text from 
                        ' beginning or end of the string.
                        e.Handled = False

                    Case Else

                        ' Use the tyoe search to inform the
                        ' control how to deal with the keys.
                        Select Case intTypeCriteria
                            ' In number mode only digits, Delete and Backspace pass; a decimal
                            ' point or minus sign is rejected, so only whole non-negative numbers
                            ' can be typed. SuppressKeyPress also stops the KeyPress event for
                            ' that key.
                            Case 1  ' numbers 0 - 9
                                ' allow the numeric key presses.
                                Select Case e.KeyCode
                                    Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                                    Case Keys.Delete, Keys.Back
                                    Case Else
                                        e.SuppressKeyPress = True
                                        bBadKeyPressed = True
                                        Beep()
                                End Select
                            ' In date mode the keypad decimal and subtract keys and OemBackslash
                            ' are accepted with digits, Delete and Backspace; the main-keyboard
                            ' period, slash and minus keys fall into Case Else.
                            Case 2  ' date type
                                ' numbers 0 - 9, decimal, backslash, subtraction signs
                                Select Case e.KeyCode
                                    Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9, _
                                        Keys.Decimal, Keys.Subtract, Keys.OemBackslash, Keys.Delete, Keys.Back
                                    Case Else
                                        e.SuppressKeyPress = True
                                        bBadKeyPressed = True
                                        Beep()
                                End Select

                        End Select
                End Select
            End If
        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ' Respond when the user presses any key. Used primarily
    ' to suppress the keys that were rejected.
    Private Sub txtCriteria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCriteria.KeyPress

        Try
            ' Swallows the character of any key KeyDown flagged, including the Ctrl combinations
            ' that ran a shortcut.
            If bBadKeyPressed Then
                Dim strMsg As String = Space(0)

                ' Suppress the char.
                e.Handled = True

                ' Use the type search to pick the
                ' error message.
                Select Case intTypeCriteria
                    Case 2    ' date type
                        strMsg = clsMessageText.CriteriaDateError()
                    Case 1  ' numbers 0 - 9
                        strMsg = clsMessageText.CriteriaNumberError()
                    Case Else
                        strMsg = clsMessageText.CriteriaTextError()
                End Select
            End If

        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ' Validate the input when the control loses focus.
    Private Sub txtCriteria_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtCriteria.Validating

        ' If this is supposed to be a date field, then
        ' validate that it is.
        If intTypeCriteria = 2 Then
            ' Leaving the box rewrites a valid date in short date form and replaces a bad one with
            ' today's date; e.Cancel = True keeps focus in the box, and the next attempt to leave
            ' passes.
            clsDateFunctions.ValidateDateString(txtCriteria.Text)
            If clsDateFunctions.IsValidDate = True Then
                txtCriteria.Text = clsDateFunctions.ValidDate.ToShortDateString
                e.Cancel = False
            Else
                txtCriteria.Text = Now.ToShortDateString
                e.Cancel = True
                MessageBox.Show(clsMessageText.CriteriaDateErrorMessage, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If
        ElseIf intTypeCriteria = 1 Then
            ' An empty box counts as non-numeric; it becomes "0" and focus stays.
            If Not IsNumeric(txtCriteria.Text) Then
                txtCriteria.Text = "0"
                e.Cancel = True
                MessageBox.Show(clsMessageText.CriteriaNumberError, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Else
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If

    End Sub

    ' Set the max record count
    Public Property CurrentMaxRecords() As Integer
        Get
            ' Non-numeric text, including an empty box, gives 100 rows. CInt rounds to the nearest
            ' even whole number, so "12.5" gives 12, and throws OverflowException above
            ' 2,147,483,647; FillTable catches that and shows the error.
            If IsNumeric(txtMaxRecords.Text) Then
                Return CInt(txtMaxRecords.Text)
            Else
                Return 100
            End If
        End Get
        Set(ByVal Value As Integer)
            ' Zero is stored as 100; negative values are kept as given.
            If Value = 0 Then
                Value = 100
            End If
            txtMaxRecords.Text = Value.ToString
        End Set
    End Property

    ' Respond when the max records control receives the
    ' focus. Select all of the text in the box.
    Private Sub txtMaxRecords_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxRecords.GotFocus
        txtMaxRecords.SelectAll()
    End Sub

    ' Respond when the user presses a key
    Private Sub txtMaxRecords_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMaxRecords.KeyDown

        Try

            ' Deal with bad criteria. First of all, define 
            ' which keys are processed. 
            bBadKeyPressed = False
            If e.Modifiers = Keys.Control Then

                ' Control keys to manipulate the window.
                ProcessControlKey(e)
                ' Ctrl combinations run the shortcut and are flagged so the next KeyPress swallows
                ' the character.
                e.Handled = True
                bBadKeyPressed = True

            Else

                Select Case e.KeyCode

                    ' Allow numeric key presses.
                    ' numbers 0 - 9
                    Case Keys.D0 To Keys.D9, Keys.NumPad0 To Keys.NumPad9
                        Exit Select

                    ' Allow back key press.
                    Case Keys.Back
                        Exit Select

                    ' All delete key press.
                    Case Keys.Delete
                        Exit Select

                    ' Allow tab or enter to set focus to text box.
                    Case Keys.Enter, Keys.Tab
                        ' ENTER and Tab move focus to the criteria box without being flagged.
                        txtCriteria.Focus()

                    ' Allow the user to switch text from 
                    ' beginning or end of the string.
                    Case Keys.Right
                        Exit Select

                    Case Keys.Left
                        Exit Select

                    Case Else

                        ' Any other key is flagged; KeyPress then swallows its character and
                        ' beeps.
                        bBadKeyPressed = True

                End Select

            End If

        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ' Handle the response for the max records document.
    Private Sub txtMaxRecords_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxRecords.KeyPress
        Try
            If bBadKeyPressed Then
                e.Handled = True
                Beep()
            End If

        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ' Handle validating event.
    Private Sub txtMaxRecords_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMaxRecords.Validating
        Try

            ' Validate the input.
            If Not IsNumeric(txtMaxRecords.Text) Then
                ' An empty box counts as non-numeric; the text becomes 100 and focus stays.
                txtMaxRecords.Text = "100"
                e.Cancel = True
                MessageBox.Show(clsMessageText.CriteriaNumberError, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End If

        Catch excpGeneral As Exception

            ' Oops. Not good.
            MessageBox.Show(excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ' Adds a filter to the filter combo box.
    Public Sub AddFilters(ByVal aFilters As ArrayList)

        Dim strTemp As String = Space(0)
        ' Items are appended without a duplicate check and nothing is cleared, so calling this
        ' twice lists every filter twice.
        For Each strTemp In aFilters
            cmbFilter.Items.Add(strTemp)
        Next strTemp

    End Sub

    Private Sub cmbFilter_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFilter.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Return
                txtCriteria.Focus()
        End Select
    End Sub

    ' Respond when the user changes the filter value. 
    Private Sub cmbFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFilter.SelectedIndexChanged

        ' FilterChanged is raised before the table is cleared; the grid stays empty until the next
        ' fill on ENTER.
        RaiseEvent FilterChanged(cmbFilter.Text)
        clsData.ClearTable()
        txtCriteria.Focus()

    End Sub

    ' Handle turning on and off filter
    Public Property CurrentFilter() As String
        Get
            Return cmbFilter.Text
        End Get
        Set(ByVal Value As String)
            ' Text that matches an item selects it, and a change of selection raises
            ' SelectedIndexChanged, which clears the table.
            cmbFilter.Text = Value
        End Set
    End Property

    ' Add sort orders to the combo box.
    Public Sub AddSortOrders(ByVal aSortOrders As ArrayList)

        Dim strTemp As String = Space(0)

        ' Appends without clearing or checking for duplicates, as in AddFilters.
        For Each strTemp In aSortOrders
            cmbSortOrder.Items.Add(strTemp)
        Next strTemp

    End Sub

    Private Sub cmbSortOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbSortOrder.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Return
                txtCriteria.Focus()
        End Select
    End Sub

    ' Respond to a change in the sort order.
    Private Sub cmbSortOrder_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSortOrder.SelectedIndexChanged

        RaiseEvent SortOrderChanged(cmbSortOrder.Text)
        ' SortOrderChanged is raised before the table is cleared; the grid stays empty until the
        ' next fill on ENTER.
        clsData.ClearTable()
        txtCriteria.Focus()

    End Sub

    ' Set/Get the current sort order.
    Public Property CurrentSortOrder() As String
        Get
            Return cmbSortOrder.Text
        End Get
        Set(ByVal Value As String)
            cmbSortOrder.Text = Value
            ' Raised directly as well; when setting the text changes the selection,
            ' SelectedIndexChanged raises SortOrderChanged too, so handlers can hear it twice.
            RaiseEvent SortOrderChanged(cmbSortOrder.Text)
        End Set
    End Property

    ' Add type searches to the combo box.
    Public Sub AddTypeSearches(ByVal aTypeSearches As ArrayList)

        Dim strTemp As String = Space(0)
        ' Appends without clearing or checking for duplicates, as in AddFilters.
        For Each strTemp In aTypeSearches
            cmbTypeSearch.Items.Add(strTemp)
        Next strTemp

    End Sub

    Private Sub cmbTypeSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbTypeSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Tab, Keys.Return
                txtCriteria.Focus()
        End Select
    End Sub

    ' Reposition the cursor to the back to the txt box.
    Private Sub cmbTypeSearch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTypeSearch.SelectedIndexChanged
        ' Changing the search type keeps the current rows; it takes effect on the next fill.
        txtCriteria.Focus()
    End Sub

    ' Set/Get the current type search.
    Public Property CurrentTypeSearch() As String
        Get
            Return cmbTypeSearch.Text
        End Get
        Set(ByVal Value As String)
            cmbTypeSearch.Text = Value
        End Set
    End Property

    ' Determines whether the first, last next, previous buttons are 
    ' active as well as the new/edit/delete/print/preview (if HasRecord = True).
    Private Sub SetToolBar()

        ' If the window is diabled, then perform the minimum.
        If Not Me.Enabled Then
            SetDisabledToolbar()
        ElseIf IsReadOnly Then
            ' This is a read-only window. Read-only buttons here.
            SetReadOnlyToolBar()
            ' If the property is closed, then close out the 
            ' toolbar.
        ElseIf IsClosed Then
            ' Now you can set the closed toolbar.
            SetClosedToolBar()
        Else
            ' Now you can set the "active" toolbar.
            SetBrowseToolbar()
        End If

    End Sub

    ' Set the toolbar to be read-only. This implies that
    ' new, edit and delete are disabled.
    Private Sub SetReadOnlyToolBar()

        ' The searching fields are always active for non-disabled
        ' windows.
        txtCriteria.Enabled = True
        cmbFilter.Enabled = True
        cmbSortOrder.Enabled = True
        cmbTypeSearch.Enabled = True

        ' The new and delete buttons are always disabled for
        ' read only windows.
        btnNew.Enabled = False
        btnNew.Visible = False
        btnEdit.Text = clsButtonLabels.ViewButton
        btnEdit.ToolTipText = clsButtonLabels.ViewTip
        btnEdit.Visible = True
        If RecordCount > 0 Then
            btnEdit.Enabled = True
        Else
            btnEdit.Enabled = False
        End If
        btnDelete.Enabled = False
        btnDelete.Visible = False

        ' The Preview button is active for active read-only. If
        ' it's supposed to be disabled. Then, at the end.
        btnPreview.Visible = True
        ' Preview is off only when there are no rows and printing with zero rows is not allowed;
        ' with 0 rows and the flag at its default True it stays enabled.
        If Not bHasPrintWhenZeroRecords And RecordCount = 0 Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If

        ' If the window has a print button, then it's always 
        ' active for read only.
        If bHasPrintButton Then
            btnPrint.Visible = True
            ' If the window has a print button, then it's always 
            ' active for read only.
            If Not bHasPrintWhenZeroRecords And RecordCount = 0 Then
                btnPrint.Enabled = False
            Else
                btnPrint.Enabled = True
            End If
        Else
            btnPrint.Visible = False
            btnPrint.Enabled = False
        End If

        ' The special button is not active. It doesn't make
        ' sense to be active for read-only.
        btnSpecial.Enabled = False
        btnSpecial.Visible = False
        btnSpecialSep.Visible = False

        ' The movement buttons are always active for read-only
        If RecordCount > 0 Then
            btnFirst.Enabled = True
            btnLast.Enabled = True
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        Else
            btnFirst.Enabled = False
            btnLast.Enabled = False
            btnPrevious.Enabled = False
            btnNext.Enabled = False
        End If

    End Sub

    ' Set the toolbar to be for a closed record. This
    ' also implies that only the view and preview buttons
    ' are active if HasRecord is false. Also, only the print button is
    ' active and preview button is not active.
    Private Sub SetClosedToolBar()

        ' The searching fields are always active for non-disabled
        ' windows.
        txtCriteria.Enabled = True
        cmbFilter.Enabled = True
        cmbSortOrder.Enabled = True
        cmbTypeSearch.Enabled = True

        ' The new and delete buttons are always disabled for
        ' read only windows.
        btnNew.Enabled = bHasNewButton
        btnNew.Visible = bHasNewButton
        btnDelete.Visible = bHasDeleteButton
        btnEdit.Text = clsButtonLabels.ViewButton
        btnEdit.ToolTipText = clsButtonLabels.ViewTip
        btnEdit.Visible = True
        If RecordCount > 0 Then
            btnEdit.Enabled = True
        Else
            btnEdit.Enabled = False
        End If
        ' Delete may be visible here but is always disabled.
        btnDelete.Enabled = False

        ' The Preview button is active for active read-only. If
        ' it's supposed to be disabled. Then, at the end.
        btnPreview.Visible = True
        If Not bHasPrintWhenZeroRecords And RecordCount = 0 Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If

        ' If the window has a print button, then it's always 
        ' active for read only.
        If bHasPrintButton Then
            btnPrint.Visible = True
            ' If the window has a print button, then it's always 
            ' active for read only.
            If Not bHasPrintWhenZeroRecords And RecordCount = 0 Then
                btnPrint.Enabled = False
            Else
                btnPrint.Enabled = True
            End If
        Else
            btnPrint.Visible = False
            btnPrint.Enabled = False
        End If

        ' The special button depends on his lookup. If
        ' the window has a special button, then it 
        ' visible. However, the special button actions
        ' are only active if HasRecords is true.
        If bHasSpecialButton Then
            ' On a closed record the special button is enabled by bSpecialButtonActiveOnClosed
            ' alone, whatever the row count.
            If Not bSpecialButtonActiveOnClosed Then
                btnSpecial.Enabled = False
                btnSpecial.Visible = True
            Else
                btnSpecial.Enabled = True
                btnSpecial.Visible = True
            End If
            btnSpecialSep.Visible = True
        Else
            btnSpecial.Enabled = False
            btnSpecial.Visible = False
            btnSpecialSep.Visible = False
        End If

        ' The movement buttons are always active for read-only
        If RecordCount > 0 Then
            btnFirst.Enabled = True
            btnLast.Enabled = True
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        Else
            btnFirst.Enabled = False
            btnLast.Enabled = False
            btnPrevious.Enabled = False
            btnNext.Enabled = False
        End If


    End Sub

    ' Set the toolbar when this control is a browse window.
    Private Sub SetBrowseToolbar()

        ' The searching fields are always active for non-disabled
        ' windows.
        txtCriteria.Enabled = True
        cmbFilter.Enabled = True
        cmbSortOrder.Enabled = True
        cmbTypeSearch.Enabled = True

        ' The new and delete buttons depend on the window's
        ' settings.
        btnNew.Enabled = bHasNewButton
        btnNew.Visible = bHasNewButton
        btnEdit.Text = clsButtonLabels.EditButton
        btnEdit.ToolTipText = clsButtonLabels.EditTip
        btnEdit.Visible = True
        btnDelete.Visible = bHasDeleteButton

        ' Adjust for record counts.
        If RecordCount > 0 Then
            btnEdit.Enabled = True
            If bHasDeleteButton Then
                btnDelete.Enabled = True
            Else
                btnDelete.Enabled = False
            End If
        Else
            btnEdit.Enabled = False
            btnDelete.Enabled = False
        End If

        ' The Preview button is active for active read-only. If
        ' it's supposed to be disabled. Then, at the end.
        btnPreview.Visible = True
        If Not bHasPrintWhenZeroRecords And RecordCount = 0 Then
            btnPreview.Enabled = False
        Else
            btnPreview.Enabled = True
        End If

        ' If the window has a print button, then it's always 
        ' active for read only.
        If bHasPrintButton Then
            btnPrint.Visible = True
            ' If the window has a print button, then it's always 
            ' active for read only.
            If Not bHasPrintWhenZeroRecords And RecordCount = 0 Then
                btnPrint.Enabled = False
            Else
                btnPrint.Enabled = True
            End If
        Else
            btnPrint.Visible = False
            btnPrint.Enabled = False
        End If

        ' The special button depends on his lookup. If
        ' the window has a special button, then it 
        ' visible. However, the special button actions
        ' are only active if HasRecords is true.
        If bHasSpecialButton Then
            ' In browse mode the special button is enabled only when there are rows.
            If RecordCount > 0 Then
                btnSpecial.Enabled = True
                btnSpecial.Visible = True
            Else
                btnSpecial.Enabled = False
                btnSpecial.Visible = True
            End If
            btnSpecialSep.Visible = True
        Else
            btnSpecial.Enabled = False
            btnSpecial.Visible = False
            btnSpecialSep.Visible = False
        End If

        ' The movement buttons are always active for
        ' updatable windows with actual data.
        If RecordCount > 0 Then
            btnFirst.Enabled = True
            btnLast.Enabled = True
            btnPrevious.Enabled = True
            btnNext.Enabled = True
        Else
            btnFirst.Enabled = False
            btnLast.Enabled = False
            btnPrevious.Enabled = False
            btnNext.Enabled = False
        End If

    End Sub

    ' Sets the buttons to disabled. This relates more
    ' to the default actions of the buttons.
    Private Sub SetDisabledToolbar()

        btnNew.Enabled = False
        ' Edit is hidden rather than disabled, and the print button stays visible when the window
        ' has one; other visibility is left as it was.
        btnEdit.Visible = False
        btnDelete.Enabled = False
        btnPreview.Enabled = False
        If bHasPrintButton Then
            btnPrint.Enabled = False
        Else
            btnPrint.Visible = False
            btnPrint.Enabled = False
        End If
        btnSpecial.Enabled = False
        btnSpecialSep.Visible = False
        txtCriteria.Enabled = False
        cmbFilter.Enabled = False
        cmbSortOrder.Enabled = False
        cmbTypeSearch.Enabled = False
        btnFirst.Enabled = False
        btnNext.Enabled = False
        btnPrevious.Enabled = False
        btnLast.Enabled = False

    End Sub

    ' Handle the clicks on the new, edit, delete buttons.
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        NewCommand()
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditCommand()
    End Sub
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        DeleteCommand()
    End Sub

    ' Handle the clicks on the movement buttons.
    Private Sub btnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFirst.Click
        FirstCommand()
    End Sub
    Private Sub btnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        PreviousCommand()
    End Sub
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        NextCommand()
    End Sub
    Private Sub btnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast.Click
        LastCommand()
    End Sub

    ' Handle the clicks on the help, preview, print and special buttons
    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try

            Me.Cursor = Cursors.WaitCursor
            ' The parent form's title is the keyword looked up in the help index; with no parent
            ' form this throws and the error is shown. Focus returns to the criteria box in every
            ' case.
            Help.ShowHelp(Me, "FuelWiseHelp.chm", HelpNavigator.KeywordIndex, Me.ParentForm.Text)

        Catch excpGeneral As Exception
            MessageBox.Show(excpGeneral.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
            txtCriteria.Focus()
        End Try
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Preview passes False and Print passes True to the same routine.
        PreviewCommand(False)
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PreviewCommand(True)
    End Sub
    Private Sub btnSpecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpecial.Click
        SpecialCommand()
    End Sub

End Class
