Option Explicit On

Imports FuelConnection
Imports FuelStrings
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel

''' <summary>
''' A one-line code picker that pairs a text box with browse and table shortcut buttons. It resolves
''' typed, browsed or arrowed text to a row's ID through command text supplied by clsListBox, and
''' raises SelectedCodeChanged when the resolved ID differs from the one held when the user entered
''' the box. InitializeListBox must run before any lookup, because it creates clsListBox and cmdSQL.
''' </summary>
Public Class FuelListBox
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Set by InitializeListBox; it supplies the connection and transaction for every query and for
    ''' the add-code insert.
    ''' </summary>
    Dim clsConn As ConnectionClass
    Dim cnSQL As SqlConnection
    ''' <summary>
    ''' Chosen by form name in InitializeListBox; it supplies all command text, the criteria holder
    ''' and the AllowAdd, StringCriteria and DefaultToUnknown switches.
    ''' </summary>
    Dim clsListBox As ListStandardClass
    Protected clsFormLabels As New FormLabels
    Protected clsMessageText As New FuelStrings.MessageText
    Protected clsButtonLabels As New FuelStrings.ButtonLabels

    Dim sqlDA As New SqlDataAdapter
    ''' <summary>
    ''' Refilled by every LoadRecord call and bound to bSource, so bSource.Current is always the
    ''' first row of the latest query.
    ''' </summary>
    Dim localDT As New DataTable
    Private WithEvents bSource As New BindingSource
    Dim CurrentDataRowView As DataRowView
    Dim cmdSQL As SqlCommand

    Dim intSystemID As Integer = 0
    Dim intDepartmentID As Integer = 0
    Dim intLocationID As Integer = 0
    Dim intUserID As Integer = 0

    Dim strFormName As String = Space(0)
    ''' <summary>
    ''' The resolved row ID; 0 means no record is chosen.
    ''' </summary>
    Dim intPrimaryKey As Integer = 0
    ''' <summary>
    ''' The text the next LoadRecord call searches for; TextChanged keeps it equal to the box text
    ''' between lookups.
    ''' </summary>
    Dim strCriteria As String = Space(0)
    Dim strFilter As String = Space(0)
    ''' <summary>
    ''' The normalized code from the last validation, which AddCode inserts when a new code is
    ''' accepted.
    ''' </summary>
    Dim strValidText As String = Space(0)
    ''' <summary>
    ''' Shared between KeyDown and KeyPress: True tells KeyPress to skip type-ahead for the key just
    ''' pressed.
    ''' </summary>
    Dim bKeyHandled As Boolean = False

    Dim bCanAddRecords As Boolean = True
    Dim bGranted As Boolean = False
    Dim bReadOnly As Boolean = False
    ''' <summary>
    ''' The ID held when focus entered or when the last change was reported; comparing it with
    ''' intPrimaryKey decides whether SelectedCodeChanged fires.
    ''' </summary>
    Dim intKeyOnEnter As Integer = 0
    Dim bShowShortCut As Boolean = True
    ''' <summary>
    ''' When False, validation still normalizes the text but neither looks it up nor offers to add
    ''' it.
    ''' </summary>
    Dim bShouldValidate As Boolean = True
    ''' <summary>
    ''' Set when validation refuses the code, so repeated validations keep refusing without another
    ''' message until the text changes.
    ''' </summary>
    Dim bRefused As Boolean = False

    Public Event SelectedCodeChanged()

    ''' <summary>
    ''' The setter coerces anything non-numeric or DBNull to 0, and it also moves the change
    ''' baseline, so a key set from code never raises SelectedCodeChanged later. It does not touch
    ''' the displayed text.
    ''' </summary>
    Public Property PrimaryKey() As Object
        Get
            Return intPrimaryKey
        End Get
        Set(ByVal Value As Object)
            If IsNumeric(Value) And Not IsDBNull(Value) Then
                intPrimaryKey = Value
            Else
                intPrimaryKey = 0
            End If
            intKeyOnEnter = intPrimaryKey
        End Set

    End Property

    Public ReadOnly Property Value() As Integer
        Get
            Return intPrimaryKey
        End Get
    End Property

    ''' <summary>
    ''' A null or DBNull value shows the empty text for string codes and "0" for numeric ones, the
    ''' same split DisplayUnknownRecord uses.
    ''' </summary>
    Public Property ValidText() As Object
        Get
            Return txtDisplayText.Text
        End Get
        Set(ByVal Value As Object)
            If Not IsDBNull(Value) And Not IsNothing(Value) Then
                txtDisplayText.Text = Value.ToString
            Else
                If clsListBox.StringCriteria Then
                    txtDisplayText.Text = Space(0)
                Else
                    txtDisplayText.Text = "0"
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Turning this off hides and disables the table button together with its separator;
    ''' InitializeListBox turns it off for the three lookups.
    ''' </summary>
    Public Property ShowShortCut() As Boolean
        Get
            Return bShowShortCut
        End Get
        Set(ByVal Value As Boolean)
            bShowShortCut = Value
            If Value = True Then
                btnDisplayTable.Enabled = True
                btnDisplayTable.Visible = True
                sepButton.Visible = True
            Else
                btnDisplayTable.Enabled = False
                btnDisplayTable.Visible = False
                sepButton.Visible = False
            End If
            Me.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Setting Text goes through ValidText after trimming and upper-casing, so "  ab " shows as
    ''' "AB"; no lookup is run.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return ValidText.ToString.Trim
        End Get
        Set(ByVal Value As String)
            ValidText = Value.Trim.ToUpper
        End Set
    End Property


    ''' <summary>
    ''' Validation is paused while the dialog is open, so focus leaving for the browse form does not
    ''' trigger a lookup or an add prompt. The Finally block restores the earlier value rather than
    ''' True, so the lookups stay unvalidated.
    ''' </summary>
    Private Sub btnShowBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowBrowse.Click
        Dim frmBrowse As BrowseForm
        Dim bPriorValidate As Boolean = bShouldValidate
        Try
            bShouldValidate = False
            frmBrowse = New BrowseForm
            strValidText = txtDisplayText.Text.Trim.ToUpper
            ' The browse window is seeded with the current text as its criteria.
            clsListBox.Criteria = strValidText

            frmBrowse.InitializeBrowseWindow(clsListBox, intSystemID, strFormName, clsConn)
            frmBrowse.ShowDialog()
            ' The code picked in the browser becomes the search text; a code with no match shows
            ' as unknown.
            strCriteria = frmBrowse.Code
            frmBrowse.Close()
            frmBrowse = Nothing
            If LoadRecord("MoveCode") Then
                DisplayRecord()
            Else
                DisplayUnknownRecord()
            End If
            SelectAllOfTheText()
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            bShouldValidate = bPriorValidate
        End Try
    End Sub

    ''' <summary>
    ''' Asks the parent form to open the maintenance table matching this box's form name. Names
    ''' without a case, such as the three lookups, leave intTable at 0 and send nothing.
    ''' </summary>
    Private Sub btnDisplayTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisplayTable.Click
        Dim intTable As Integer = 0
        ' Validation is off while the message is handled so leaving the box does not run a lookup;
        ' it is set back to True afterwards.
        bShouldValidate = False
        Select Case strFormName
            Case "Department Code Table"
                intTable = FuelShared.MessageConstants.DepartmentCodeTable
            Case "Employee Master Table"
                intTable = FuelShared.MessageConstants.EmployeeMasterTable
            Case "Fluid Ticket Entry Table"
                intTable = FuelShared.MessageConstants.FluidTicketEntryTable
            Case "Location Code Table"
                intTable = FuelShared.MessageConstants.LocationCodeTable
            Case "License Code Table"
                intTable = FuelShared.MessageConstants.LicenseTypeCodeTable
            Case "Manufacturer Code Table"
                intTable = FuelShared.MessageConstants.ManufacurerCodeTable
            Case "Model Code Table"
                intTable = FuelShared.MessageConstants.ModelCodeTable
            Case "Posted Fluid Ticket Table"
                intTable = FuelShared.MessageConstants.PostedFluidTicketTable
            Case "Tank Code Table"
                intTable = FuelShared.MessageConstants.TankCodeTable
            Case "Tax Code Table"
                intTable = FuelShared.MessageConstants.TaxCodeTable
            Case "Type Fluid Code Table"
                intTable = FuelShared.MessageConstants.TypeFluidCodeTable
            Case "Unit Master Table"
                intTable = FuelShared.MessageConstants.UnitMasterTable
            Case "Unit Status Code Table"
                intTable = FuelShared.MessageConstants.UnitStatusCodeTable
            Case "Vendor Code Table"
                intTable = FuelShared.MessageConstants.VendorCodeTable
        End Select
        If intTable > 0 Then
            ' The table's constant becomes the message ID, with both parameters zero.
            ParentForm.PreProcessMessage(Message.Create(Me.Handle, intTable, New System.IntPtr(0), New IntPtr(0)))
        End If
        bShouldValidate = True
    End Sub

    ''' <summary>
    ''' Drops references to the helpers, data objects and connection once the control is disposed.
    ''' </summary>
    Private Sub FuelListBox_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        clsListBox = Nothing
        clsFormLabels = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing
        sqlDA = Nothing
        localDT = Nothing
        bSource = Nothing
        CurrentDataRowView = Nothing
        cmdSQL = Nothing
        clsConn = Nothing
        cnSQL = Nothing


    End Sub

    Private Sub FuelListBox_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.EnabledChanged
        ' Keeps the box white whether it is enabled or disabled.
        txtDisplayText.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The control height is pinned at 21. The text box takes the width minus 60 and the tool strip
    ''' starts 55 from the right edge; a 200-wide control gives a 140-wide box and a strip at 145,
    ''' leaving a 5-pixel gap.
    ''' </summary>
    Private Sub FuelListBox_Layout(ByVal sender As Object, ByVal e As System.Windows.Forms.LayoutEventArgs) Handles MyBase.Layout
        Me.SuspendLayout()
        Me.Height = 21

        If Not IsNothing(Me.Parent) Then
            ' Takes on the parent's background so the tool strip blends into the form.
            Me.BackColor = Me.Parent.BackColor
            ToolStrip1.BackColor = Me.Parent.BackColor
        End If

        txtDisplayText.Width = Me.Width - 60

        txtDisplayText.TabIndex = 0
        txtDisplayText.TabStop = True

        Me.Controls.Add(txtDisplayText)
        ToolStrip1.Top = -1
        ToolStrip1.Left = Me.Width - 55
        ToolStrip1.TabIndex = 1
        ToolStrip1.TabStop = False
        btnShowBrowse.ToolTipText = clsButtonLabels.DisplayBrowseTip
        btnDisplayTable.ToolTipText = clsButtonLabels.DisplayBrowseForm

        Me.Controls.Add(ToolStrip1)

        Me.ResumeLayout()

    End Sub


    ''' <summary>
    ''' Runs the query named by value against strCriteria and reports whether it returned any rows.
    ''' An unmatched value keeps cmdSQL's previous command text. On an exception the error is shown
    ''' and the function returns False, its default.
    ''' </summary>
    Private Function LoadRecord(ByVal value As String) As Boolean
        Try
            Dim strTempCriteria As String = Space(0)

            If IsNothing(clsListBox) Then Return False

            ' strCriteria is normalized in place to trimmed upper case, so later code sees the
            ' same form the query used.
            If IsNothing(strCriteria) Or IsDBNull(strCriteria) Then strCriteria = Space(0)
            strCriteria = strCriteria.Trim
            strCriteria = strCriteria.ToUpper
            ' Apostrophes are doubled only in the copy handed to clsListBox; strCriteria keeps the
            ' single form.
            strTempCriteria = strCriteria.Replace("'", "''")
            clsListBox.Criteria = strTempCriteria

            Select Case value
                Case "MoveCode"
                    cmdSQL.CommandText = clsListBox.CodeCommand
                Case "MoveFirst"
                    cmdSQL.CommandText = clsListBox.FirstCommand
                Case "MoveLast"
                    cmdSQL.CommandText = clsListBox.LastCommand
                Case "MoveNext"
                    cmdSQL.CommandText = clsListBox.NextCommand
                Case "MovePrevious"
                    cmdSQL.CommandText = clsListBox.PreviousCommand
                Case "MoveTyping"
                    cmdSQL.CommandText = clsListBox.TypingCommand
            End Select


            sqlDA.SelectCommand = cmdSQL
            ' The connection and any open transaction are taken fresh from clsConn on every call,
            ' so a query issued during an add uses that add's transaction.
            sqlDA.SelectCommand.Connection = clsConn.SQLConnection
            sqlDA.SelectCommand.Transaction = clsConn.SQLTransaction

            ' Old rows are cleared first so Fill does not append to the previous result.
            localDT.Rows.Clear()
            sqlDA.Fill(localDT)

            ' Rebinding makes bSource.Current point at the first row of the new result.
            bSource.DataSource = localDT
            If localDT.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Function


    ''' <summary>
    ''' Shows bSource's current row, reading its ID, Code and Active columns. An inactive code is
    ''' still accepted, but it carries the inactive marker.
    ''' </summary>
    Private Sub DisplayRecord()
        Try
            Dim bIsActive As Boolean = True
            If Not IsNothing(bSource.Current) Then
                CurrentDataRowView = bSource.Current

                intPrimaryKey = CurrentDataRowView("ID")
                txtDisplayText.Text = CurrentDataRowView("Code")
                bIsActive = CurrentDataRowView("Active")
                If bIsActive Then
                    ErrorProvider1.SetError(Me, Space(0))
                Else
                    ErrorProvider1.SetError(Me, clsMessageText.InActiveCode)
                End If
            Else
                DisplayUnknownRecord()
            End If

            ' Reports the change and moves the baseline, so the same change is not reported twice
            ' by callers that compare afterwards.
            If intKeyOnEnter <> intPrimaryKey Then
                RaiseEvent SelectedCodeChanged()
            End If
            intKeyOnEnter = intPrimaryKey

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the key and shows "UNKNOWN" for string codes or "0" for numeric ones. It raises no
    ''' event and leaves CurrentRow on the last row shown.
    ''' </summary>
    Private Sub DisplayUnknownRecord()
        Try
            intPrimaryKey = 0
            If clsListBox.StringCriteria Then
                txtDisplayText.Text = "UNKNOWN"
            Else
                txtDisplayText.Text = "0"
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the box to a connection and a form name and must run before any lookup. The form name
    ''' picks the list class; the three lookups also hide the table shortcut and switch validation
    ''' off. strSetFilter is passed unchanged to the list class.
    ''' </summary>
    Public Sub InitializeListBox(ByVal localClsConn As ConnectionClass, ByVal localFormName As String, Optional ByVal strSetFilter As String = "")

        Try
            clsConn = localClsConn
            intSystemID = localClsConn.SystemID
            intUserID = localClsConn.UserID
            strFormName = localFormName
            cnSQL = localClsConn.SQLConnection
            intPrimaryKey = 0
            intKeyOnEnter = 0
            cmdSQL = New SqlCommand()
            cmdSQL.Connection = cnSQL

            ' Set before the Select so the lookup cases can turn it back off; CheckSecurity may
            ' hide the button again afterwards.
            ShowShortCut = True
            Select Case strFormName
                Case "Employee Master Table"
                    clsListBox = New EmployeeTableClass
                Case "Location Code Table"
                    clsListBox = New LocationTableClass
                Case "Model Year Lookup"
                    clsListBox = New ModelYearClass
                    ShowShortCut = False
                    bShouldValidate = False
                Case "Posted Fluid Ticket Table"
                    clsListBox = New PostedFluidTicketClass
                Case "Tank Code Table"
                    clsListBox = New TankTableClass
                Case "Fluid Ticket Entry Table"
                    clsListBox = New FluidTicketEntryClass
                Case "Type Fluid Code Table"
                    clsListBox = New TypeFluidTableClass
                Case "Unit Master Table"
                    clsListBox = New UnitMasterTableClass
                Case "Vendor Code Table"
                    clsListBox = New VendorTableClass
                Case "Tag Number Lookup"
                    clsListBox = New TagNumberTableClass
                    ShowShortCut = False
                    bShouldValidate = False
                Case "VIN Number Lookup"
                    clsListBox = New VINNumberTableClass
                    ShowShortCut = False
                    bShouldValidate = False
                Case Else
                    clsListBox = New BasicTableClass
            End Select

            Select Case strFormName
                Case "Unit Master Table"
                    ' Unit codes are limited to 14 characters and all others to 30; CheckValidCode
                    ' cuts typed text to this length.
                    txtDisplayText.MaxLength = 14
                Case Else
                    txtDisplayText.MaxLength = 30
            End Select

            clsListBox.InitializeDataClass(strFormName, strSetFilter)
            clsListBox.ConnectionClass = clsConn
            bCanAddRecords = True

            localDT = New DataTable
            ' The list class defines the table's columns before any query fills it.
            clsListBox.CreateTable(localDT)
            bSource.DataSource = localDT

            ' Numeric codes are right-aligned like numbers, and string codes left-aligned.
            If clsListBox.StringCriteria = False Then
                txtDisplayText.TextAlign = HorizontalAlignment.Right
            Else
                txtDisplayText.TextAlign = HorizontalAlignment.Left
            End If

            CheckSecurity()

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
    ''' <summary>
    ''' Public navigation to the first record; with no rows the box shows unknown.
    ''' </summary>
    Public Sub MoveFirst()
        Try
            If LoadRecord("MoveFirst") Then
                DisplayRecord()
            Else
                DisplayUnknownRecord()
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    Public Sub MoveLast()
        Try
            If LoadRecord("MoveLast") Then
                DisplayRecord()
            Else
                DisplayUnknownRecord()
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Asks whether to add the typed code, with Cancel as the default button. On OK it inserts the
    ''' code inside a new transaction and treats a numeric scalar result as the new ID. Any other
    ''' result rolls back and returns False, as does an exception after the rollback.
    ''' </summary>
    Private Function AddCode() As Boolean
        Try
            If MessageBox.Show(clsMessageText.AddCodeQuestion, clsMessageText.MessageBoxTitle(), MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.OK Then
                strValidText = strValidText.Trim
                strValidText = strValidText.ToUpper
                ' Apostrophes are doubled for the insert, as in LoadRecord.
                clsListBox.Criteria = strValidText.Replace("'", "''")

                clsConn.CreateSQLTransaction()
                cmdSQL.CommandText = clsListBox.InsertCommand
                cmdSQL.Transaction = clsConn.SQLTransaction
                Dim returnValue As Object = cmdSQL.ExecuteScalar

                If IsNumeric(returnValue) Then
                    intPrimaryKey = returnValue
                    ' The commit happens only after the new ID is stored.
                    clsConn.CommitSQLTransaction()
                    Return True
                Else
                    clsConn.RollBackTransaction()
                    intPrimaryKey = 0
                    Return False
                End If
            Else
                intPrimaryKey = 0
                Return False
            End If
        Catch ex As Exception
            clsConn.RollBackTransaction()
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Function

    ''' <summary>
    ''' Sets bCanAddRecords from the user's permission on this form name, and skips the permission
    ''' check when UserID is 0 or less. AllowAdd False on the list class forbids adding whatever the
    ''' permission says.
    ''' </summary>
    Private Sub CheckSecurity()

        Try
            If clsConn.UserID > 0 Then
                clsConn.CheckPermisionSecurity(strFormName)
                If clsConn.Granted = False Then
                    ' Without permission, the table shortcut is hidden along with add rights.
                    bCanAddRecords = False
                    btnDisplayTable.Visible = False
                    btnDisplayTable.Enabled = False
                    sepButton.Visible = False
                Else
                    If clsConn.IsReadOnly Then
                        bCanAddRecords = False
                    Else
                        bCanAddRecords = True
                    End If

                End If
            End If
            If clsListBox.AllowAdd = False Then
                bCanAddRecords = False
            End If
        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub


    ''' <summary>
    ''' Normalizes the box text and decides whether it may stand; Validating cancels the focus
    ''' change on False. An exception shows the error and returns False, so the box keeps the focus.
    ''' </summary>
    Private Function CheckValidCode() As Boolean
        Try
            ErrorProvider1.SetError(Me, Space(0))
            If IsNothing(clsListBox) Then Return False
            ' A control being torn down passes without a lookup.
            If Me.Disposing Then Return True


            ' Empty text stays empty for the three lookups and for lists without DefaultToUnknown.
            ' Otherwise it becomes "UNKNOWN" or "0", which is then looked up like typed text.
            If txtDisplayText.Text = Space(0) Then
                Select Case strFormName
                    Case "VIN Number Lookup", "Tag Number Lookup", "Model Year Lookup"
                        strValidText = Space(0)
                    Case Else
                        If clsListBox.DefaultToUnknown = False Then
                            strValidText = Space(0)
                        Else
                            If clsListBox.StringCriteria Then
                                strValidText = "UNKNOWN"
                            Else
                                strValidText = "0"
                            End If
                        End If
                End Select
            Else
                strValidText = txtDisplayText.Text.Trim
                strValidText = strValidText.ToUpper
                ' Example: "  abc12 " becomes "ABC12", and anything past MaxLength is cut off.
                strValidText = Microsoft.VisualBasic.Left(strValidText, txtDisplayText.MaxLength)
            End If
            txtDisplayText.Text = strValidText
            strCriteria = strValidText
            ' Unvalidated boxes accept any text once it is normalized, and the key is left as it
            ' was.
            If bShouldValidate = False Then Return True

            If strValidText <> Space(0) Then
                If LoadRecord("MoveCode") Then
                    DisplayRecord()
                Else

                    ' An unmatched string code is either added or refused with a message. An
                    ' unmatched numeric code simply becomes unknown, with no prompt.
                    If clsListBox.StringCriteria Then
                        If bCanAddRecords = True Then
                            ' After a successful add, the text keeps the normalized code and
                            ' intPrimaryKey holds the new ID from AddCode.
                            If AddCode() = False Then
                                Return False
                            End If
                        Else
                            MessageBox.Show(clsMessageText.MustEnterValidCode, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                            Return False
                        End If
                    Else
                        DisplayUnknownRecord()
                    End If
                End If
            Else
                intPrimaryKey = 0
            End If
            ' SelectedCodeChanged may already have fired in DisplayRecord; that call moves the
            ' baseline, so this check does not raise the event again.
            If intKeyOnEnter <> intPrimaryKey Then
                RaiseEvent SelectedCodeChanged()

            End If
            intKeyOnEnter = intPrimaryKey

            Return True

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Function

    Private Sub SelectAllOfTheText()

        ' Focuses the text and highlights all of it, so the next keystroke replaces the shown
        ' code.
        txtDisplayText.Focus()
        txtDisplayText.SelectionStart = 0
        txtDisplayText.SelectAll()

    End Sub

    Public Property DepartmentID() As Integer
        Get
            Return intDepartmentID
        End Get
        Set(ByVal Value As Integer)
            intDepartmentID = Value
        End Set
    End Property

    Public Property LocationID() As Integer
        Get
            Return intLocationID
        End Get

        Set(ByVal Value As Integer)
            intLocationID = Value
        End Set
    End Property

    ''' <summary>
    ''' The row last shown by DisplayRecord or found by type-ahead; an unknown result does not clear
    ''' it.
    ''' </summary>
    Public ReadOnly Property CurrentRow() As DataRowView
        Get
            Return CurrentDataRowView
        End Get
    End Property


    Private Sub txtDisplayText_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayText.Enter
        ' The ID on entry is the baseline for detecting a change when the user leaves or presses
        ' Enter.
        intKeyOnEnter = intPrimaryKey
        txtDisplayText.SelectionStart = 0
        txtDisplayText.SelectAll()
    End Sub

    Private Sub txtDisplayText_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayText.GotFocus
        txtDisplayText.SelectionStart = 0
        txtDisplayText.SelectAll()
    End Sub

    Private Sub txtDisplayText_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDisplayText.TextChanged
        strCriteria = txtDisplayText.Text
        ' Any edit lifts an earlier refusal, so the next validation runs CheckValidCode again.
        bRefused = False
        ErrorProvider1.SetError(Me, Space(0))
    End Sub

    ''' <summary>
    ''' Handles navigation keys here and tells KeyPress through bKeyHandled whether to run
    ''' type-ahead. It starts True, so only keys that reach the end of Case Else, with bKeyHandled
    ''' cleared, get type-ahead.
    ''' </summary>
    Private Sub txtDisplayText_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDisplayText.KeyDown
        bKeyHandled = True

        Select Case e.KeyCode
            ' Up searches from the current text; with nothing before it, the first record is
            ' loaded and a beep sounds.
            Case Keys.Up
                e.Handled = True
                strCriteria = txtDisplayText.Text
                If LoadRecord("MovePrevious") Then
                Else
                    LoadRecord("MoveFirst")
                    Beep()
                End If
                DisplayRecord()
                SelectAllOfTheText()
            ' Down mirrors Up: with nothing after the current text, the last record is loaded and
            ' a beep sounds.
            Case Keys.Down
                e.Handled = True     'Down
                strCriteria = txtDisplayText.Text
                If LoadRecord("MoveNext") Then
                Else
                    LoadRecord("MoveLast")
                    Beep()
                End If
                DisplayRecord()
                SelectAllOfTheText()
            Case Keys.PageUp
                e.Handled = True
                If LoadRecord("MoveFirst") Then
                    DisplayRecord()
                Else
                    DisplayUnknownRecord()
                End If
                SelectAllOfTheText()
            Case Keys.PageDown
                e.Handled = True
                If LoadRecord("MoveLast") Then
                    DisplayRecord()
                Else
                    DisplayUnknownRecord()
                End If
                SelectAllOfTheText()
            ' Enter resolves the text right away. DisplayRecord already reports and moves the
            ' baseline, so the check below fires only when the code came back unknown.
            Case Keys.Enter
                e.Handled = True
                strCriteria = txtDisplayText.Text
                If LoadRecord("MoveCode") Then
                    DisplayRecord()
                Else
                    DisplayUnknownRecord()
                End If
                SelectAllOfTheText()
                If intKeyOnEnter <> intPrimaryKey Then
                    RaiseEvent SelectedCodeChanged()
                End If

            Case Keys.Escape
                DisplayUnknownRecord()
                SelectAllOfTheText()

            ' Edit, caret and modifier keys are left to the text box; bKeyHandled stays True, so
            ' their KeyPress, such as Backspace's, does no type-ahead.
            Case Keys.Shift, Keys.ShiftKey, Keys.Capital, Keys.ControlKey, Keys.Alt, Keys.Delete, Keys.Back, Keys.Left, Keys.Right
            Case Else
                ' Lists that can't add codes and use numeric codes accept only top-row and keypad
                ' digits; any other key is suppressed, marked and beeped.
                If clsListBox.AllowAdd = False Then
                    If clsListBox.StringCriteria = False Then
                        Select Case e.KeyCode
                            Case Keys.NumPad0 To Keys.NumPad9
                                ErrorProvider1.SetError(Me, Space(0))
                            Case Keys.D0 To Keys.D9
                                ErrorProvider1.SetError(Me, Space(0))
                            Case Else
                                e.Handled = True
                                e.SuppressKeyPress = True
                                bKeyHandled = True
                                ErrorProvider1.SetError(Me, clsMessageText.KeyPressError)
                                Beep()
                                Exit Sub
                        End Select
                    Else
                        ErrorProvider1.SetError(Me, Space(0))
                    End If
                End If
                e.Handled = False
                bKeyHandled = False
        End Select
    End Sub

    ''' <summary>
    ''' Type-ahead: the text before the caret plus the typed character, upper-cased, is searched
    ''' with the typing command. A match extends the text to the found code, with the rest selected.
    ''' </summary>
    Private Sub txtDisplayText_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDisplayText.KeyPress
        Try

            Dim strChar As String = Space(0)
            If IsDBNull(e.KeyChar) = False And IsNothing(e.KeyChar) = False Then
                strChar = e.KeyChar.ToString.ToUpper
            End If
            If bKeyHandled = False Then

                bKeyHandled = True

                ' Only letters, digits and the listed punctuation trigger type-ahead; any other
                ' character, such as a space, is left to the text box.
                Select Case strChar
                    Case "A" To "Z"
                    Case "0" To "9"
                    Case "!", "@", "#", "$", "%", "^", "&", "*", "(", ")", "_", "-", "+", "=", "~", "`", "{", "}", "[", "]", "|", "\", ";", ":", "'", ",", "<", ".", ">", "?", "/"
                    Case Else
                        bKeyHandled = False
                        Exit Sub
                End Select


                Dim intSelected As Integer
                Dim intStart As Integer

                intStart = txtDisplayText.SelectionStart
                intSelected = txtDisplayText.SelectionLength
                Dim strFoundCode As String = Space(0)

                ' The character is not inserted by the text box; the text is rebuilt below.
                e.Handled = True

                ' Selected text after the caret is dropped, which replaces an earlier completion.
                ' Example: "AB" with the caret at 2 and "c" typed gives the criteria "ABC".
                strCriteria = txtDisplayText.Text.Substring(0, intStart)
                If intStart > 0 Then
                    strCriteria = strCriteria & strChar
                Else
                    strCriteria = strChar
                End If

                If LoadRecord("MoveTyping") Then
                    CurrentDataRowView = bSource.Current
                    If IsDBNull(CurrentDataRowView("Code")) Or IsNothing(CurrentDataRowView("Code")) Then
                        strFoundCode = Space(0)
                    Else
                        strFoundCode = CurrentDataRowView("Code")
                    End If
                    ' A typed string longer than the first found code cannot match it, so the
                    ' typed text stands alone and the key is cleared.
                    If (strCriteria.Length > strFoundCode.Length) Then
                        txtDisplayText.Text = strCriteria
                        txtDisplayText.SelectionStart = strCriteria.Length
                        intPrimaryKey = 0
                    Else

                        ' Continuing the example, a found code "ABCDE" shows in full with
                        ' selection start 3 and length 2, so "DE" is highlighted and the key is
                        ' set to that row's ID.
                        If String.Equals(strCriteria, strFoundCode.Substring(0, strCriteria.Length)) Then
                            intPrimaryKey = CurrentDataRowView("ID")
                            txtDisplayText.Text = strFoundCode
                            txtDisplayText.SelectionStart = intStart + 1
                            txtDisplayText.SelectionLength = txtDisplayText.Text.Length - txtDisplayText.SelectionStart
                        Else
                            txtDisplayText.Text = strCriteria
                            txtDisplayText.SelectionStart = strCriteria.Length
                            intPrimaryKey = 0
                        End If
                    End If
                Else
                    txtDisplayText.Text = strCriteria
                    txtDisplayText.SelectionStart = strCriteria.Length
                    intPrimaryKey = 0
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try


    End Sub

    ''' <summary>
    ''' &amp;H7 is WM_SETFOCUS; the redirect happens before the base handler runs.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' When another box refuses its code as the focus moves into this one, Mono leaves that box's
        ' text as this box's ActiveControl; focusing this box would then throw. Its own text takes
        ' the focus instead, and the refused box gets it back.
        If m.Msg = &H7 AndAlso Not IsNothing(ActiveControl) AndAlso Not Contains(ActiveControl) Then
            ' Returning without calling the base handler skips the default handling of this focus
            ' message.
            txtDisplayText.Focus()
            Return
        End If
        MyBase.WndProc(m)
    End Sub

    Private Sub txtDisplayText_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDisplayText.Validating
        ' Mono validates the box again within the same key or mouse message, and each time its window
        ' is activated again (as a window manager does when the message box closes): a refused code
        ' stays refused, without another message, and keeps the focus until the text changes. A
        ' disabled box holds no choice and is not validated, as on Windows.
        If Me.Enabled = True Then
            ' OrElse skips CheckValidCode while the box is refused, so no message or add prompt
            ' repeats; the box takes the focus back and its text is selected again.
            If bRefused OrElse CheckValidCode() = False Then
                e.Cancel = True
                bRefused = True
                Me.Focus()
                SelectAllOfTheText()
            End If
        End If
        ' A disabled box drops any error or inactive-code marker left on it.
        If Me.Enabled = False Then
            ErrorProvider1.SetError(Me, Space(0))
        End If
    End Sub
End Class
