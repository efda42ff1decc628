Imports FuelConnection
Imports FuelStrings
Imports FuelStandardClass
Imports System.Data.SqlClient


'************************************************************************************"
'* Standard Browse control for general purpose browse forms."
'* Written - 2003"
'* Version changes."
'* 1.0 - Redefinition of browse screens using user controls"
'* Classes that inherit.
'*   BasicBrowseControl"
'*   MultipleRecordBrowseControl"
'*   LookupTableBrowseControl"
'*   SingleRecordBrowseControl"
'************************************************************************************
Partial Public Class StandardBrowseControl

    ''' <summary>
    ''' Reference to the current connection.
    ''' </summary>
    ''' <remarks>This is set by the Initialize routines.</remarks>
    Private clsConn As ConnectionClass

    ''' <summary>
    ''' Used to set the order that data is bound to the datasource.  
    ''' </summary>
    ''' <remarks>This class that inherits this must populate this object.</remarks>
    Protected clsSortOrders As SortOrders = New SortOrders

    ''' <summary>
    ''' Used to set control levels based on values in the database.  
    ''' </summary>
    ''' <remarks>This class that inherits this must populate this object.</remarks>
    Protected clsFormLabels As FuelStrings.FormLabels = New FuelStrings.FormLabels

    ''' <summary>
    ''' Contains all of the standard messages displayed to the user.  
    ''' </summary>
    ''' <remarks>This always exists and is used by the Browse Control this control.</remarks>
    Protected clsMessageText As MessageText = New MessageText

    ''' <summary>
    ''' Contains all of the label values for the different buttons.  
    ''' </summary>
    ''' <remarks>This can be overridden by the class that is inherited to set different
    ''' values for the buttons.</remarks>
    Protected clsButtonLabels As ButtonLabels = New ButtonLabels

    ''' <summary>
    ''' Reference to the data class that links the browse with a database table.  
    ''' </summary>
    ''' <remarks>This is set through the DataClass property.</remarks>
    Protected WithEvents clsData As StandardClass

    ''' <summary>
    ''' Contains a reference to an instance of the class that contains all of the 
    ''' information for the DataGridView.  
    ''' </summary>
    ''' <remarks>This class must be populated by the class that inherits it.</remarks>
    Protected clsColumns As SetBrowseColumns = New SetBrowseColumns

    ''' <summary>
    ''' Contains a reference to the instance of the class that contains all of the 
    ''' information that goes into the report.  
    ''' </summary>
    ''' <remarks>This class must be populated by the class that inherits it.</remarks> 
    Protected clsReport As FuelStdReport.ReportClass

    ''' <summary>
    ''' Do not allow updates if this variable is set.  
    ''' </summary>
    ''' <remarks>This variable is set by commands within this class.  The one that
    ''' is inherited only reads this variable.  If this set to true when the cancel
    ''' key is selected then the record just reads the record.</remarks>
    Private bIsReadOnly As Boolean = False

    ''' <summary>
    ''' If this is an empty string then the original delete message will be displayed;
    ''' otherwise this message is displayed with the user is ready to delete a
    ''' record.
    ''' </summary>
    ''' <remarks>This sets the message to be displayed to the user when a record
    ''' is ready to delete that has relationships.</remarks>
    Private strDeleteRelatedMessage As String = Space(0)

    ''' <summary>
    ''' Used to block the delete record commands.
    ''' </summary>
    ''' <remarks>This allows the inherited class to override user attempting to 
    ''' delete a record.  This can be used if a property of a record is not allowing
    ''' deletion.</remarks>
    Private bAllowDelete As Boolean = True

    ''' <summary>
    ''' This is a list of events within the table that the user wishes to be 
    ''' shown when the table has a status set to close.
    ''' </summary>
    ''' <remarks>This is used to show special records that are active despite
    ''' the status of the record.</remarks>
    Protected bSpecialButtonActiveOnClosed As Boolean = False

    ''' <summary>
    ''' Used by classes that inherit this to determine if a New button should be
    ''' made available to allow record to be added.
    ''' </summary>
    ''' <remarks>There are options where only one record can be attached or there 
    ''' are simply no records that can be created.</remarks>
    Protected bHasNewButton As Boolean = True

    ''' <summary>
    ''' Used by classes that inherit this to determine if a Delete button should 
    ''' be made available to allow record to be deleted.
    ''' </summary>
    ''' <remarks>There are options where records cannot be deleted but edited.</remarks>
    Protected bHasDeleteButton As Boolean = True

    '''<summary>
    ''' Used to prevent the creating of new records.  This becomes active within the
    ''' class that inherits this status.
    ''' </summary>
    Protected bNewRecordsAllowed As Boolean = True

    ''' <summary>
    ''' Event used to show the edit screen.  
    ''' </summary>
    ''' <remarks>This is raised from the Group of option buttons.  The class 
    ''' that inherits this class fills this method with the create of the edit 
    ''' screen that is shown.</remarks>
    Public Event ShowEditControl()

    ''' <summary>
    ''' Event used to create the grid for the Standard Browse Control.  
    ''' </summary>
    ''' <remarks>This method is called when the form is created by the first 
    ''' initializer.  The inherited method populates this method with a 
    ''' separate version of a datagrid.</remarks>
    Protected Event CreateGrid()

    ''' <summary>
    ''' Event is used to remove a sort on a column.
    ''' </summary>
    ''' <remarks>This removes a sort on a column when the sort is changed
    ''' within the Standard Browse control.</remarks>
    Protected Event RemoveColumnSort()

    ''' <summary>
    ''' Used to set the labels on the various buttons within the class that inherits this.  
    ''' </summary>
    ''' <remarks>This is raised by the method that sets the commands.  This is
    ''' filled in by the class that inherits the Standard Browse control.</remarks>
    Protected Event SetControlLabels()

    ''' <summary>
    ''' Used to set the initialization of the Standard Browse control.  
    ''' </summary>
    ''' <remarks>This hooks into the Initialize commands and this is used by the
    ''' class that inherits this to fill this class.</remarks>
    Protected Event StandardInitialization()

    ''' <summary>
    ''' Used to set the commands inside the class that inherits this.  
    ''' </summary>
    ''' <remarks>This hooks into the setting of the visibility of the command buttons.</remarks>
    Protected Event SetCommands()

    ''' <summary>
    ''' Used to stop the deletion of the record.  
    ''' </summary>
    ''' <remarks>This sets the bAllowDelete flag.  If this is set to true then the commands to delete
    ''' are executed.</remarks>
    Protected Event BeforeDeleteRecord()


    ''' <summary>
    ''' Used to set the variables within the class that inherits after the record is deleted.  
    ''' </summary>
    ''' <remarks>This fires a lot of commands after the record is successfully deleted.</remarks>
    Protected Event AfterDeleteRecord()

    ''' <summary>
    ''' Used to inform the calling class that you wish to update the tutorial help
    ''' </summary>
    Public Event UpdateTutorial()

    ''' <summary>
    ''' Used to determine if a new record is allowed.
    ''' </summary>
    Public Event NewRecordsAllowedEvent()


    ''' <summary>
    ''' Used to delete the current table.
    ''' </summary>
    ''' <remarks>This is called by the class that inherits this when the commnad button.<para/>
    ''' This method uses the following commands.
    ''' <list type="bullet">
    ''' <item>BeforeDeleteRecordEvent</item>
    ''' <item>SetCommandsEvent</item>
    ''' <item>DeleteRecord</item>
    ''' <item>AfterDeleteRecordEvent</item>
    ''' </list>
    ''' </remarks>
    Protected Sub DeleteCommand()
        Try
            ' A record whose PrimaryCode is exactly "UNKNOWN" can never be deleted from here. The
            ' check comes before any prompt, cursor change or transaction.
            If clsData.PrimaryCode = "UNKNOWN" Then
                MessageBox.Show(clsMessageText.DeleteUnknownConstantError, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            ' Button2 is the default, so pressing Enter on this prompt cancels the delete.
            If MessageBox.Show(clsMessageText.Delete, clsMessageText.ErrorTitle, MessageBoxButtons.OKCancel, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                ' The second prompt only appears when DeleteRelatedMessage was set to a non-empty
                ' text. By default it is empty and the first confirmation is enough.
                If strDeleteRelatedMessage <> Space(0) Then
                    ' Answering No exits before the wait cursor and the transaction. The Finally
                    ' block still runs.
                    If MessageBox.Show(strDeleteRelatedMessage, clsMessageText.ErrorTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor

                ConnectionClass.CreateSQLTransaction()

                ' This is reset to True on every delete so that a veto from an earlier attempt
                ' does not carry over. A BeforeDeleteRecord handler cancels the delete by setting
                ' AllowDelete to False.
                bAllowDelete = True

                'This is an event that allows the right of deleting a record.
                RaiseEvent BeforeDeleteRecord()

                If bAllowDelete Then

                    ' SetCommands is raised before the record is removed, so its handlers run
                    ' while the record still exists. They also run inside the transaction.
                    RaiseEvent SetCommands()

                    clsData.DeleteRecord()
                    ' AfterDeleteRecord is raised before the commit, so an exception in one of its
                    ' handlers rolls back the delete as well.
                    RaiseEvent AfterDeleteRecord()

                    ' The commit is the last step, so a failure in DeleteRecord or in any handler
                    ' raised before it rolls the whole delete back.
                    ConnectionClass.CommitSQLTransaction()
                Else
                    ' On a veto the transaction is neither committed nor rolled back here; the
                    ' Finally block disposes it and restores the cursor.
                    Exit Sub
                End If
            End If
        Catch ex As SqlException
            Select Case ex.Number
                ' SQL Server error 547 is a constraint conflict, which here means related records
                ' still reference the row. The user gets the related-record message instead of the
                ' full exception text.
                Case 547
                    clsConn.RollBackTransaction()
                    ' The rollback only undoes the database side. TableRejectChanges restores the
                    ' in-memory table so the grid still shows the record that failed to delete.
                    clsData.TableRejectChanges()
                    MessageBox.Show(clsMessageText.DeleteRelationError & vbCrLf & vbCrLf & clsMessageText.ErrorMessage & ex.Message, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Case Else
                    clsConn.RollBackTransaction()
                    clsData.TableRejectChanges()

                    ' Other SQL errors show both the short message and the full ToString text,
                    ' including the stack trace.
                    MessageBox.Show(clsMessageText.ErrorMessage & ex.Message & vbCrLf & vbCrLf & clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Select
        Catch ex As Exception
            ' Any non-SQL exception also rolls back and rejects table changes, so the table and
            ' database stay in step.
            clsConn.RollBackTransaction()
            clsData.TableRejectChanges()

            MessageBox.Show(clsMessageText.ErrorMessage & ex.Message & vbCrLf & vbCrLf & clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            ' This Finally block runs on every exit, including the early Exit Sub paths taken
            ' before any transaction was created, so DisposeSQLTransaction is called on those
            ' paths too and clsConn must already be set by InitializeBrowseControl.
            clsConn.DisposeSQLTransaction()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Used to set the current table to edit.
    ''' </summary>
    ''' <remarks>This is called by the class that inherits this when the edit 
    ''' command is selected.  It raises the ShowEditControl event to inform 
    ''' Showing that the events must be seen.<para/>
    ''' This method uses the following commands.
    ''' <list type="bullet">
    ''' <item>EditCommand</item>
    ''' <item>ShowEditControlEvent</item>
    ''' </list>
    ''' </remarks>
    Protected Sub EditCommand()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The data class is switched first. If EditCommand throws, ShowEditControl is never
            ' raised and the edit screen is not opened.
            clsData.EditCommand()
            RaiseEvent ShowEditControl()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Used to set the table not to edit.
    ''' </summary>
    ''' <remarks>This is called by the class that inherits this when the new 
    ''' command is selected.  It raises the ShowEditControl event to inform  
    ''' Showing that the events must be seen.<para/>
    ''' This method uses the following commands.
    ''' <list type="bullet">
    ''' <item>NewCommand</item>
    ''' <item>ShowEditControlEvent</item>
    ''' </list>
    ''' </remarks>
    Protected Sub NewCommand()
        Try
            Me.Cursor = Cursors.WaitCursor

            ' This is reset to True on each click so that a handler of NewRecordsAllowedEvent can
            ' refuse the new record by setting NewRecordsAllowed to False.
            bNewRecordsAllowed = True
            RaiseEvent NewRecordsAllowedEvent()

            ' Exiting here still runs the Finally block, so the wait cursor is always cleared.
            If bNewRecordsAllowed = False Then Exit Sub

            ' NewCommand on the data class runs before ShowEditControl, in the same order as
            ' EditCommand.
            clsData.NewCommand()
            RaiseEvent ShowEditControl()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Used to initialize the browse screen when it first is executed.  
    ''' </summary>
    ''' <param name="localClsConn">Connection class</param>
    ''' <param name="localIsReadOnly">Used to determine if the user has read only access.</param>
    ''' <remarks>Called by the class that inherits this control.
    ''' <list type="bullet">
    ''' <item>SetControlLabels</item>
    ''' <item>StandardInitialization</item>
    ''' <item>CreateGrid</item>
    ''' <item>RemoveColumnSort</item>
    ''' </list>
    ''' </remarks>
    Public Sub InitializeBrowseControl(ByVal localClsConn As ConnectionClass, ByVal localIsReadOnly As Boolean)
        Try
            ' The connection and read-only flag are stored before any event is raised, so handlers
            ' can already read ConnectionClass and IsReadOnly.
            clsConn = localClsConn
            bIsReadOnly = localIsReadOnly

            ' The order is labels, general initialization, grid creation, then sort removal. The
            ' grid must exist before a column sort can be removed from it.
            RaiseEvent SetControlLabels()
            RaiseEvent StandardInitialization()
            RaiseEvent CreateGrid()
            RaiseEvent RemoveColumnSort()
        Catch ex As Exception
            ' An exception in any handler skips the remaining events. The error is shown and not
            ' rethrown, so the caller cannot tell that initialization stopped part way.
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Used to set the basic data grid values for grid within the browse 
    ''' </summary>
    ''' <param name="dgGrid">DataGridView value.</param>
    ''' <remarks>Used by the class that inherits this class.</remarks>
    Protected Sub SetBasicDataGrid(ByVal dgGrid As DataGridView)
        Try
            Dim dgStyle As New DataGridViewCellStyle

            dgGrid.AllowUserToOrderColumns = False
            dgGrid.AllowUserToResizeColumns = True
            dgGrid.AllowUserToResizeRows = False
            ' Rows are only added or deleted through the New and Delete commands, never directly
            ' in the grid.
            dgGrid.AllowUserToAddRows = False
            dgGrid.AllowUserToDeleteRows = False
            dgGrid.BorderStyle = BorderStyle.Fixed3D
            dgGrid.CellBorderStyle = DataGridViewCellBorderStyle.Sunken
            dgGrid.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Raised
            dgGrid.GridColor = Color.Blue
            ' Columns are not generated from the data source. The inheriting class must add every
            ' column itself, or the bound grid shows nothing.
            dgGrid.AutoGenerateColumns = False
            dgGrid.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            dgGrid.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
            dgGrid.ScrollBars = ScrollBars.Both
            ' Whole-row selection matches the browse commands, which act on the current record
            ' rather than on a single cell.
            dgGrid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgStyle.BackColor = Color.LightGray
            ' The new style only sets BackColor, so alternating rows keep the grid's other default
            ' cell settings.
            dgGrid.AlternatingRowsDefaultCellStyle = dgStyle
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#Region "Close all classes initiated in the control."
    ''' <summary>
    ''' Used to close all of the classes within this form.
    ''' </summary>
    ''' <param name="sender">Call to this method.</param>
    ''' <param name="e">Arguments passed to this method.</param>
    ''' <remarks>This is set to the Disposed event of the object.</remarks>
    Private Sub StandardBrowseControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ' The references are cleared when the control is disposed. None of these objects is
        ' disposed here.
        clsSortOrders = Nothing
        clsFormLabels = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing
        clsColumns = Nothing
        clsReport = Nothing
        clsData = Nothing
        clsConn = Nothing
    End Sub

    Private Sub StandardBrowseControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' UpdateTutorial is raised only when the control becomes visible, not when it is hidden.
        If Me.Visible Then
            RaiseEvent UpdateTutorial()
        End If
    End Sub
#End Region
    ' =========================================================================
    ' Public Routines.
    ' =========================================================================

    ''' <summary>
    ''' Reference to the current database connection.  
    ''' </summary>
    ''' <value></value>
    ''' <returns>An instance of the current ConnectionClass object.</returns>
    ''' <remarks>Other methods do not need to construct another instance of this class.</remarks>
    Public ReadOnly Property ConnectionClass() As ConnectionClass
        Get
            Return clsConn
        End Get
    End Property

    ''' <summary>
    ''' Used to determine if there is an active recordset.  
    ''' </summary>
    ''' <value></value>
    ''' <returns>True if the data class reports that it is closed; otherwise it returns
    ''' false.</returns>
    ''' <remarks>This can be used by methods to determine if recordset should 
    ''' be actively used.</remarks>
    Public ReadOnly Property IsClosed() As Boolean
        Get
            ' This returns False, not an error, when no data class has been assigned.
            Return Not IsNothing(clsData) AndAlso clsData.IsClosed
        End Get
    End Property

    ''' <summary>
    ''' Used to determine if the user has read only access to this table.  
    ''' </summary>
    ''' <value></value>
    ''' <returns>True if the user has read only permission; otherwise false.</returns>
    ''' <remarks>If the user has read only permission then all of the buttons to edit
    ''' the table are disabled.</remarks>
    Public ReadOnly Property IsReadOnly() As Boolean
        Get
            Return bIsReadOnly
        End Get
    End Property

    ''' <summary>
    ''' Used to set the primary key of the current record.  
    ''' </summary>
    ''' <value></value>
    ''' <returns>Primary key used.</returns>
    ''' <remarks>This code is used to retrieve an individual record.</remarks>
    Public ReadOnly Property PrimaryKey() As Integer
        Get
            ' This has no Nothing check. Reading it before DataClass is set raises a
            ' NullReferenceException.
            Return clsData.PrimaryKey
        End Get
    End Property

    ''' <summary>
    ''' Used to determine the number of records shown. 
    ''' </summary>
    ''' <value></value>
    ''' <returns>Count of the number of records shown.</returns>
    ''' <remarks>This determines the number of records shown.  If there are no records available
    ''' then this property returns zero (0).</remarks>
    Public ReadOnly Property RecordCount() As Integer
        Get
            ' Without a data class the count is zero, so callers can test for records before
            ' DataClass is set.
            If IsNothing(clsData) Then
                Return 0
            Else
                Return clsData.RecordCount
            End If
        End Get
    End Property

    ''' <summary>
    ''' Used to allow delete to occur; this is set to True by default.  
    ''' </summary>
    ''' <value></value>
    ''' <remarks>This must be set to false before the DeleteRecordHandler is 
    ''' executed.</remarks>
    Public WriteOnly Property AllowDelete() As Boolean
        Set(ByVal value As Boolean)
            ' DeleteCommand sets this back to True before raising BeforeDeleteRecord. A value set
            ' outside that event is overwritten and has no effect.
            bAllowDelete = value
        End Set
    End Property

    ''' <summary>
    ''' Used to create a datamodel class.  
    ''' </summary>
    ''' <value></value>
    ''' <remarks>This is the key class allows you to link an actual database
    ''' table with a class.<para/>
    ''' Key methods used by this class:
    ''' <list type="bullet">
    ''' <item>clsData.EditCommand - Used to edit records within the methods.</item>
    ''' <item>clsData.NewCommand - Used to add records to the table.</item>
    ''' <item>clsData.DeleteRecord - Deletes records in the table.</item>
    ''' </list>
    ''' </remarks>
    Public WriteOnly Property DataClass() As StandardClass
        Set(ByVal value As StandardClass)
            clsData = value
        End Set
    End Property

    ''' <summary>
    ''' Used to change the messaging that is shown to the user when there are 
    ''' related records to the deleted record.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>This must be set before the DeleteRecordHandler is executed.</remarks>
    Public WriteOnly Property DeleteRelatedMessage() As String
        Set(ByVal value As String)
            ' An empty string turns off the second delete prompt.
            strDeleteRelatedMessage = value
        End Set
    End Property

    ''' <summary>
    ''' Used to either activate or inactivate a button.
    ''' </summary>
    ''' <value></value>
    ''' <remarks>This is either set to true or false.  It is by default at false.<para/>
    ''' Button Event - Fires when the SetCommandsEvent is invoked.  This is an event that is
    ''' hooked by the class using this code.  This is set to be visible if the 
    ''' clsData.IsClosed Readonly property is True or the bSpecialButtonActiveOnClosed is set to true.</remarks>
    Public WriteOnly Property SpecialButtonActiveOnClosed() As Boolean
        Set(ByVal value As Boolean)
            ' This only stores the flag. Its effect depends on the SetCommands handlers of the
            ' inheriting class.
            bSpecialButtonActiveOnClosed = value
        End Set
    End Property

    ''' <summary>
    ''' Used to enable or disable new commands within the browse.  
    ''' </summary>
    ''' <value></value>
    Protected WriteOnly Property NewRecordsAllowed() As Boolean
        Set(ByVal value As Boolean)
            bNewRecordsAllowed = value
        End Set
    End Property
#Region "Move Command"
    ''' <summary>
    ''' Used to move to the First record available.
    ''' </summary>
    Protected Sub FirstCommand()
        Try
            clsData.BindSource.MoveFirst()
            ' ResetBindings(False) refreshes the values in bound controls without rereading the
            ' schema. The same step follows each move command.
            clsData.BindSource.ResetBindings(False)
        Catch ex As Exception
            ' Move errors are shown to the user and not rethrown. The position is left wherever
            ' the failed move left it.
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Used to move to the Previous record available.
    ''' </summary>
    ''' <remarks>This is done by moving thru the clsData.BindSource object.  This is
    ''' filled with all of the records when the object is initialized.</remarks>
    Protected Sub PreviousCommand()
        Try
            clsData.BindSource.MovePrevious()
            clsData.BindSource.ResetBindings(False)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Used to move to the Next record available.
    ''' </summary>
    ''' <remarks>This is done by moving thru the clsData.BindSource object.  This is
    ''' filled with all of the records when the object is initialized.</remarks>
    Protected Sub NextCommand()
        Try
            clsData.BindSource.MoveNext()
            clsData.BindSource.ResetBindings(False)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Used to move to the Last record available.
    ''' </summary>
    Protected Sub LastCommand()
        Try
            clsData.BindSource.MoveLast()
            clsData.BindSource.ResetBindings(False)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage & ex.ToString, clsMessageText.ErrorTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
#End Region

End Class
