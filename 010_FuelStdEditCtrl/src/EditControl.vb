' Provides a base user control for editing one record of a standard data class, with Save,
' Save-and-New, Undo and Help commands on a toolbar, a menu and Ctrl shortcuts. The host first
' calls InitializeEditControl with a connection and a read-only flag, and sets DataClass;
' MakeActiveControl then shows or hides the editor. Derived classes take part through protected
' events: they bind fields, copy field values back, enable fields and veto saves or new records.
' SaveRecord wraps the derived SaveRow and the data class save in one SQL transaction on the
' shared connection. Public events tell the host when to return to the browse view.
Imports System.Data.SqlClient
Imports FuelStrings

Public Class EditControl
    Inherits System.Windows.Forms.UserControl

#Region "Properties"
    ''' <summary>
    ''' Declared WithEvents so derived classes can handle the data class's events with Handles
    ''' clauses; it is dereferenced without a null check in MakeActiveControl, SaveRecord,
    ''' SetToolbar and the commands, so DataClass must be set before any of them run.
    ''' </summary>
    Protected WithEvents clsData As FuelStandardClass.StandardClass

    ''' <summary>
    ''' Assigned only in InitializeEditControl; SaveRecord opens, commits, rolls back and disposes
    ''' its transaction through this object.
    ''' </summary>
    Private clsConn As FuelConnection.ConnectionClass
    Protected clsFormLabels As New FormLabels
    Protected clsMessageText As New MessageText
    Protected clsButtonLabels As New ButtonLabels

    ''' <summary>
    ''' Ignored when the editor is read-only, so a read-only editor keeps Save-and-New hidden
    ''' however a derived class sets this.
    ''' </summary>
    Protected WriteOnly Property HasNewButton() As Boolean
        Set(ByVal Value As Boolean)
            If IsReadOnly Then Exit Property
            bHasNewButton = Value
            btnSaveNew.Enabled = Value
            btnSaveNew.Visible = Value
            mnuSaveNew.Enabled = Value
        End Set
    End Property

#Region "More properties"
    Private bIsReadOnly As Boolean = False
    Private bHasNewButton As Boolean = True
    Private bCanSaveRecord As Boolean = True

    ''' <summary>
    ''' Set to True only while UndoCommand runs, so handlers fired during an undo can tell it apart
    ''' from normal editing.
    ''' </summary>
    Protected bUndoChanges As Boolean = False
    ''' <summary>
    ''' True for the whole of a Save or Save-and-New command, including every event SaveRecord
    ''' raises; it is reset in each command's Finally block.
    ''' </summary>
    Protected bSavingChanges As Boolean = False
    ''' <summary>
    ''' Reset to True by NewCommand before it raises NewRecordsAllowedEvent; a handler sets it to
    ''' False to send the user back to the browse instead of opening a blank record.
    ''' </summary>
    Protected bNewRecordsAllowed As Boolean = True
#End Region

#End Region

#Region "ReadOnly Properties"
    Public ReadOnly Property ConnectionClass() As FuelConnection.ConnectionClass
        Get
            Return clsConn
        End Get
    End Property

    Protected ReadOnly Property IsReadOnly() As Boolean
        Get
            Return bIsReadOnly
        End Get
    End Property
#End Region

#Region "WriteOnly Properties"
    Public WriteOnly Property DataClass() As FuelStandardClass.StandardClass
        Set(ByVal value As FuelStandardClass.StandardClass)
            clsData = value
        End Set
    End Property

    ''' <summary>
    ''' Used as a veto: SaveRecord sets the flag to True and raises CanSaveRecordEvent, and a
    ''' handler that sets this to False cancels the save before any transaction starts.
    ''' </summary>
    Protected WriteOnly Property CanSaveRecord() As Boolean
        Set(ByVal value As Boolean)
            bCanSaveRecord = value
        End Set
    End Property

    Protected WriteOnly Property NewRecordsAllowed() As Boolean
        Set(ByVal value As Boolean)
            bNewRecordsAllowed = value
        End Set
    End Property
#End Region

#Region "Delegates"
    Public Delegate Sub UpdateTutorialEventHandler()
    Public Delegate Sub ShowBrowseControlEventHandler()
    Public Delegate Sub AfterSaveRecordEventHandler(ByVal bAdding As Boolean)
    Public Delegate Sub NewRecordsAllowedEventEventHandler()

    Protected Delegate Sub SetControlPropertiesEventHandler()
    Protected Delegate Sub BindRowEventHandler()
    Protected Delegate Sub SaveRowEventHandler()
    Protected Delegate Sub EnableFieldsEventHandler(ByVal value As Boolean)
    Protected Delegate Sub CanSaveRecordEventEventHandler()
#End Region

#Region "Events"
    ''' <summary>
    ''' Protected events are hooks for derived editors: SetControlProperties at initialisation,
    ''' BindRow to load the current row into fields, SaveRow to write fields back inside the
    ''' transaction, and EnableFields to lock or unlock input.
    ''' </summary>
    Protected Event SetControlProperties As SetControlPropertiesEventHandler
    Protected Event BindRow As BindRowEventHandler
    Protected Event SaveRow As SaveRowEventHandler
    Protected Event EnableFields As EnableFieldsEventHandler
    Protected Event CanSaveRecordEvent As CanSaveRecordEventEventHandler

    ''' <summary>
    ''' Public events are for the hosting form, chiefly ShowBrowseControl, raised whenever editing
    ''' ends or a failed save leaves the fields unusable.
    ''' </summary>
    Public Event UpdateTutorial As UpdateTutorialEventHandler
    Public Event ShowBrowseControl As ShowBrowseControlEventHandler
    Public Event AfterSaveRecord As AfterSaveRecordEventHandler
    Public Event NewRecordsAllowedEvent As NewRecordsAllowedEventEventHandler
#End Region

#Region "Methods"

    ''' <summary>
    ''' Must be called before the control is shown. The control is hidden first, so the closing
    ''' SetToolbar call takes its hidden branch and disables every button and menu item until
    ''' MakeActiveControl is called with True.
    ''' </summary>
    Public Sub InitializeEditControl(ByVal localClsConn As FuelConnection.ConnectionClass, _
                                     ByVal localIsReadOnly As Boolean)
        Try
            clsConn = localClsConn
            bIsReadOnly = localIsReadOnly
            Me.Enabled = False
            Me.Visible = False
            Me.SendToBack()

            ' Derived classes configure their own fields here, before the toolbar texts and states
            ' are applied.
            RaiseEvent SetControlProperties()
            SetToolBarLabels()
            SetToolbar()

        Catch ex As Exception
            MessageBox.Show(ex.ToString(), clsMessageText.ErrorTitle(), _
                             MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#Region "Button Click Events"
    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            ' The help topic is looked up in the keyword index by the parent form's caption, so
            ' each form's title selects its page in the help file.
            Help.ShowHelp(Me, "FuelWiseHelp.chm", HelpNavigator.KeywordIndex, Me.ParentForm.Text)
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString(), clsMessageText.ErrorTitle(), _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveCommand()
    End Sub

    Private Sub btnSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNew.Click
        NewCommand()
    End Sub

    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUndo.Click
        UndoCommand()
    End Sub

    Private Sub EditControl_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        clsFormLabels = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing
        clsData = Nothing
        clsConn = Nothing

    End Sub

    ''' <summary>
    ''' Only an exact Ctrl modifier matches, so Ctrl+Shift+S does nothing; each shortcut checks its
    ''' button's Enabled state, so keys obey the same read-only and closed-record rules as the
    ''' toolbar.
    ''' </summary>
    Private Sub EditControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Modifiers = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.N
                    If btnSaveNew.Enabled Then NewCommand()
                Case Keys.S
                    If btnSave.Enabled Then SaveCommand()
                Case Keys.U
                    If btnUndo.Enabled Then UndoCommand()
            End Select
        End If

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        SaveCommand()
    End Sub

    Private Sub mnuSaveNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveNew.Click
        NewCommand()
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click
        UndoCommand()
    End Sub
    ''' <summary>
    ''' Passing True binds the current row, enables fields only when the editor is writable and the
    ''' record is not closed, and brings the control to the front. Passing False hides the control
    ''' and its command menu.
    ''' </summary>
    Public Sub MakeActiveControl(ByVal bEnable As Boolean)
        Try
            If bEnable = False Then
                Me.Visible = False
                Me.Enabled = False
                Me.SendToBack()
                mnuCommands.Enabled = False
                mnuCommands.Visible = False
            Else
                ' The row is bound before the fields are enabled and the control is shown, so the
                ' user never sees stale values from the previous record.
                RaiseEvent BindRow()
                If bIsReadOnly Or clsData.IsClosed Then
                    RaiseEvent EnableFields(False)
                Else
                    RaiseEvent EnableFields(True)
                End If
                Me.Enabled = True
                Me.BringToFront()
                Me.Visible = True

                RaiseEvent UpdateTutorial()

                mnuCommands.Enabled = True
                mnuCommands.Visible = False
            End If

            ' Called after the visibility change because SetToolbar chooses its branch from
            ' Me.Visible; called earlier, a newly shown editor would keep its buttons disabled.
            SetToolbar()

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, _
                            clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Key messages are handed to the parent form first, so form-level shortcut handling also works
    ''' while focus is inside this control.
    ''' </summary>
    Public Overrides Function PreProcessMessage(ByRef msg As System.Windows.Forms.Message) As Boolean
        If ParentForm Is Nothing Then Return MyBase.PreProcessMessage(msg)
        Return ParentForm.PreProcessMessage(msg)
    End Function

    ''' <summary>
    ''' Returns True on a committed save, and also when the record is closed, in which case nothing
    ''' is written. Returns False when a handler vetoes, validation fails, the save fails or an
    ''' exception is caught; Exit Function leaves the default False as the result.
    ''' </summary>
    Public Function SaveRecord() As Boolean
        Dim bSaved As Boolean = False
        ' Captured before any event or save runs, so AfterSaveRecord and the extra-data step see
        ' whether the record was new when the save began.
        Dim bIsAddRecord As Boolean = clsData.AddingRecord

        Try
            bCanSaveRecord = True
            RaiseEvent CanSaveRecordEvent()
            If bCanSaveRecord = False Then Exit Function

            If clsData.IsClosed = True Then Return True

            ' Validate checks the control that is losing focus and ValidateChildren checks every
            ' child; either one failing stops the save before a transaction is opened.
            If Not Me.Validate Then Exit Function
            If Not Me.ValidateChildren Then Exit Function

            ' begin transaction
            clsConn.CreateSQLTransaction()

            ' Derived classes copy field values into the data class here; it runs inside the
            ' transaction so its writes commit or roll back with the record.
            RaiseEvent SaveRow()

            ' save to database
            If clsData.SaveRecord() Then
                If bIsAddRecord Then
                    ' Extra data is written only for new records. A failure here reports the save
                    ' as failed and the transaction is rolled back below.
                    If clsData.SaveAdditionalData() Then
                        bSaved = True
                    Else
                        bSaved = False
                    End If
                Else
                    bSaved = True
                End If
            Else
                bSaved = False
            End If

            ' Raised before the commit or rollback, with the add flag from entry, so handlers run
            ' on both success and failure while the transaction is still open.
            RaiseEvent AfterSaveRecord(bIsAddRecord)
            ' end transaction
            If bSaved Then
                clsConn.CommitSQLTransaction()
            Else
                clsConn.RollBackTransaction()
            End If
        Catch sql As SqlException
            ' SQL Server numbers 2627 and 2601 are unique key or unique index violations, shown as
            ' duplicate records with the fields kept for correction; 547 is a constraint conflict.
            Select Case sql.Number
                Case 2627
                    clsConn.RollBackTransaction()
                    MessageBox.Show(clsMessageText.DuplicateRecordError() _
                        & vbCrLf & vbCrLf & clsMessageText.ErrorMessage() _
                        & sql.Message, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Case 2601
                    clsConn.RollBackTransaction()
                    MessageBox.Show(clsMessageText.DuplicateRecordError() _
                        & vbCrLf & vbCrLf & clsMessageText.ErrorMessage() _
                        & sql.Message, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Case 547
                    clsConn.RollBackTransaction()
                    ' For constraint and other errors, the pending table changes are rejected as
                    ' well as rolled back, and the browse is shown: the fields would otherwise be
                    ' bound to the browse's current row, and the next Save would overwrite it.
                    clsData.TableRejectChanges()
                    MessageBox.Show(clsMessageText.ConstraintException() _
                        & vbCrLf & vbCrLf & clsMessageText.ErrorMessage() _
                        & sql.Message, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    RaiseEvent ShowBrowseControl()
                Case Else
                    clsConn.RollBackTransaction()
                    clsData.TableRejectChanges()
                    MessageBox.Show(clsMessageText.ErrorMessage() & sql.Message & vbCrLf & vbCrLf & _
                        clsMessageText.ErrorMessage() & sql.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                        MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    RaiseEvent ShowBrowseControl()
            End Select
            ' Every SQL error path ends here, so the function returns False and the calling
            ' command does not leave the editor or open a new record.
            bSaved = False
            Exit Function
        Catch ex As Exception
            clsConn.RollBackTransaction()
            clsData.TableRejectChanges()
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.Message & vbCrLf & vbCrLf & _
                clsMessageText.ErrorMessage() & ex.ToString(), clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            RaiseEvent ShowBrowseControl()
            bSaved = False
            Exit Function
        Finally
            ' Runs on every path out of the Try, including the early exits for a veto, a closed
            ' record and failed validation.
            clsConn.DisposeSQLTransaction()
        End Try

        Return bSaved
    End Function

    ''' <summary>
    ''' Texts come from the label classes; the three menu items are hidden here and only enabled or
    ''' disabled later by SetToolbar.
    ''' </summary>
    Private Sub SetToolBarLabels()
        Try
            btnSaveNew.Text = clsButtonLabels.SaveNewButton()
            btnSave.Text = clsButtonLabels.SaveButton()
            btnUndo.Text = clsButtonLabels.UndoButton()
            btnHelp.Text = clsButtonLabels.HelpButton()
            btnSaveNew.ToolTipText = clsButtonLabels.SaveNewTip()
            btnSave.ToolTipText = clsButtonLabels.SaveTip()
            btnUndo.ToolTipText = clsButtonLabels.UndoTip()
            btnHelp.ToolTipText = clsButtonLabels.HelpTip()

            ' Set the labels for the tools menu
            mnuSaveNew.Visible = False
            mnuSave.Visible = False
            mnuUndo.Visible = False

            mnuSave.Text = clsButtonLabels.SaveButton()
            mnuSaveNew.Text = clsButtonLabels.SaveNewButton()
            mnuUndo.Text = clsButtonLabels.UndoButton()
        Catch ex As Exception
            MessageBox.Show(ex.ToString(), clsMessageText.ErrorTitle(), _
                             MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' A hidden editor disables all commands and returns. A read-only editor or closed record hides
    ''' Save and Save-and-New but keeps Undo enabled so the user can still leave the record.
    ''' Otherwise Save-and-New follows the HasNewButton setting.
    ''' </summary>
    Private Sub SetToolbar()
        Try
            If Me.Visible = False Then
                btnSaveNew.Enabled = False
                btnSave.Enabled = False
                btnUndo.Enabled = False

                mnuSave.Enabled = False
                mnuSaveNew.Enabled = False
                mnuUndo.Enabled = False

                Exit Sub
            End If

            If bIsReadOnly Or clsData.IsClosed Then
                btnSaveNew.Visible = False
                btnSaveNew.Enabled = False

                btnSave.Visible = False
                btnSave.Enabled = False

                btnUndo.Visible = True
                btnUndo.Enabled = True

                mnuSaveNew.Enabled = False
                mnuSave.Enabled = False
                mnuUndo.Enabled = True
            Else
                btnSaveNew.Visible = bHasNewButton
                btnSaveNew.Enabled = bHasNewButton

                btnSave.Visible = True
                btnSave.Enabled = True

                btnUndo.Visible = True
                btnUndo.Enabled = True

                mnuSaveNew.Enabled = bHasNewButton
                mnuSave.Enabled = True
                mnuUndo.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, _
                            clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current record, then asks handlers through NewRecordsAllowedEvent whether another
    ''' may be added. If allowed, the data class starts a new record, which is bound and unlocked;
    ''' if not, the browse is shown. A failed save leaves the editor on the current record.
    ''' </summary>
    Private Sub NewCommand()
        Try
            Me.Cursor = Cursors.WaitCursor
            bUndoChanges = False
            bNewRecordsAllowed = True
            bSavingChanges = True

            If SaveRecord() Then
                RaiseEvent NewRecordsAllowedEvent()
                If bNewRecordsAllowed = True Then
                    clsData.NewCommand()
                    RaiseEvent BindRow()
                    RaiseEvent EnableFields(True)
                Else
                    RaiseEvent ShowBrowseControl()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, _
                            clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
            bSavingChanges = False
        End Try
    End Sub

    ''' <summary>
    ''' A successful save returns the host to the browse; on failure the editor stays open, and
    ''' SaveRecord has already shown any message.
    ''' </summary>
    Private Sub SaveCommand()
        Try
            Me.Cursor = Cursors.WaitCursor
            bUndoChanges = False
            bSavingChanges = True

            If SaveRecord() Then
                RaiseEvent ShowBrowseControl()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.ToString, clsMessageText.ErrorTitle(), _
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
            bSavingChanges = False
        End Try
    End Sub

    ''' <summary>
    ''' Clears the text of the focused control, then lets the data class undo the pending changes;
    ''' the browse is shown only when that undo reports True.
    ''' </summary>
    Private Sub UndoCommand()
        Try
            Me.Cursor = Cursors.WaitCursor
            bUndoChanges = True

            If Not IsNothing(Me.ActiveControl) Then Me.ActiveControl.ResetText()

            If clsData.UndoCommand() Then
                RaiseEvent ShowBrowseControl()
            End If

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, _
                            clsMessageText.ErrorTitle(), MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            Me.Cursor = Cursors.Default
            bUndoChanges = False
        End Try
    End Sub
#End Region

#End Region

End Class
