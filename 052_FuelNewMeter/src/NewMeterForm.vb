' Records the replacement of a meter on a unit, after the user picks a unit, a meter type, a
' change date, a new reading and notes. Picking a unit sets the meter type from that unit's
' primary meter and shows its last reading in the read-only old-meter box. Changing the type
' refreshes that reading. When the user confirms, CreateNewMeter runs one transaction on the
' injected ConnectionClass. It reads the current meter number, start date and last reading from
' UnitMasterTable, inserts a history row into UnitMeterTable that closes out the old meter, and
' then updates the master row for the new meter. The ConnectionClass property must be set before
' the form loads, because Load hands it to the unit list.
Option Explicit On
Option Strict On

Imports FuelConnection
Imports System.Data.SqlClient
Imports FuelStrings

Public Class NewMeterForm

#Region " Class Varibles "
   'Public are points that need to be set to work properly
   'Private and not initialized are created and populated as needed
   'Private and initialized are create once and are not needed after that
   Private clsConn As ConnectionClass
   Private cnLocal As SqlConnection = New SqlConnection
   Private clsFormNames As FormNames = New FormNames
   Private clsFormLabels As FormLabels = New FormLabels
   Private clsButtonLabels As ButtonLabels = New ButtonLabels
   Private clsMessageText As MessageText = New MessageText
   ''' <summary>
   ''' A new command is built for each save. The adapter and table are reused across saves, which is
   ''' why CreateNewMeter clears localDT before filling it.
   ''' </summary>
   Private sqlCmd As SqlCommand = New SqlCommand
   Private sqlDA As SqlDataAdapter = New SqlDataAdapter
   Private localDT As DataTable = New DataTable
#End Region

#Region " Form "
   ''' <summary>
   ''' Drops the form's references only. Clearing clsConn here does not close or dispose the shared
   ''' connection object.
   ''' </summary>
   Private Sub NewMeterForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      cnLocal = Nothing
      clsFormNames = Nothing
      clsFormLabels = Nothing
      clsButtonLabels = Nothing
      clsMessageText = Nothing
      sqlCmd = Nothing
      sqlDA = Nothing
      localDT = Nothing
      clsConn = Nothing
   End Sub

   ''' <summary>
   ''' Any failure during setup is shown in a message box rather than thrown, so the form can still
   ''' open partly configured.
   ''' </summary>
   Private Sub NewMeterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Try
         Me.Text = clsFormNames.NewMeter()

         lblInstructionsTitle.Text = clsFormLabels.Instructions()
         lblSelectUnit.Text = clsFormLabels.SelectUnit()
         lblMeterType.Text = clsFormLabels.MeterType()
         lblDateChanged.Text = clsFormLabels.DateChanged()
         lblNewMeter.Text = clsFormLabels.NewMeter()
         lblOldMeter.Text = clsFormLabels.OldMeter()
         lblNotes.Text = clsFormLabels.Notes()
         btnCancel.Text = clsButtonLabels.CancelButton()
         btnCreateNewMeter.Text = clsButtonLabels.CreateNewMeterButton()

         lblDetailedInstructions.Text = My.Resources.NewMeter_Instructions

         ' Uses clsConn, so the ConnectionClass property must already be assigned when the form
         ' loads.
         listUnitID.InitializeListBox(clsConn, "Unit Master Table", "")
         listUnitID.PrimaryKey = 0
         listUnitID.ValidText = Space(0)
         listUnitID.ShowShortCut = False

         ' These four strings must match the Case labels in CreateNewMeter, GetLastMeter and
         ' GetPrimaryMeterType exactly. Any other text leaves the column names empty in
         ' CreateNewMeter.
         With cmbMeterType.Items
            .Add("ODOMETER")
            .Add("HOUR METER")
            .Add("FUEL METER")
            .Add("OTHER METER")
         End With
         ' Setting the index raises SelectedIndexChanged, which runs GetLastMeter.
         cmbMeterType.SelectedIndex = 0

         dDateChanged.ValidText = Today.ToShortDateString()

         numNewMeter.DecimalPlaces = 1
         numNewMeter.TypeNumber = 1

         numOldMeter.DecimalPlaces = 1
         numOldMeter.TypeNumber = 1
         ' Display only; GetLastMeter fills it from the selected unit's row.
         numOldMeter.Enabled = False

         txtNotes.MaxLength = 60 'Strictly Based on the SQL ColumnSize 
      Catch ex As Exception
         MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
      End Try
   End Sub

   ''' <summary>
   ''' Write-only injection point for the shared connection and transaction holder used by the unit
   ''' list and by CreateNewMeter.
   ''' </summary>
   Public WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass
      Set(ByVal value As FuelConnection.ConnectionClass)
         clsConn = value
      End Set
   End Property
#End Region

#Region " Buttons "
   Private Sub btnCreateNewMeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateNewMeter.Click

      ' The default button is No (Button2), so pressing Enter does not save. Only Yes calls
      ' CreateNewMeter.
      If MessageBox.Show(clsMessageText.NewMeterWarning(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
         CreateNewMeter()
      End If

      ' Focus returns to the unit list whether or not a record was saved, ready for the next unit.
      listUnitID.Focus()
   End Sub

   Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
      Me.Close()
   End Sub

#End Region

#Region " Unit Number Lookup "
    ''' <summary>
    ''' Order matters here. GetPrimaryMeterType may change the combo text first, then GetLastMeter
    ''' is called explicitly. That way the old reading always matches the final meter type, even
    ''' when the type did not change and no combo event fired.
    ''' </summary>
    Private Sub listUnitID_SelectedCodeChanged() Handles listUnitID.SelectedCodeChanged
        GetPrimaryMeterType()
        GetLastMeter()
    End Sub
#End Region

#Region " ComboBox "
   Private Sub cmbMeterType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMeterType.SelectedIndexChanged
      GetLastMeter()
   End Sub
#End Region

#Region " Table Functions "
   ''' <summary>
   ''' Saves a meter change in two statements on one transaction: a history insert for the outgoing
   ''' meter, then an update of the unit's master row for the incoming meter.
   ''' </summary>
   Private Sub CreateNewMeter()
      Dim dRow As DataRow
      Dim intNextMeterNumber As Integer
      Dim dteStartDate As Date
      Dim sngOldMeter As Single
      Dim sngNewMeter As Single
      Dim sngMeterTemp As Single
      Dim strIDField As String, strDateField As String, strMeterField As String, strMeterType As String
      Dim intUnitID As Integer = listUnitID.Value()
      Dim strStopDate As String

      strIDField = Space(0)
      strDateField = Space(0)
      strMeterField = Space(0)
      strMeterType = Space(0)
      strStopDate = Space(0)

      intNextMeterNumber = 0
      dteStartDate = CDate(Nothing)
      sngOldMeter = 0
      sngNewMeter = 0
      sngMeterTemp = 0

      ' If validation of the focused control fails, the method returns before any transaction is
      ' opened.
      If Not Me.Validate Then
         Return
      End If

      ' The transaction is created outside the Try, and the Finally block always disposes it after
      ' a commit or a rollback.
      clsConn.CreateSQLTransaction()
      Try
         Me.Cursor = Cursors.WaitCursor

         sqlCmd = New SqlCommand()
         sqlCmd.Connection = clsConn.SQLConnection
         sqlCmd.Transaction = clsConn.SQLTransaction

         ' Maps the chosen meter type to the ID, date and last-reading columns it uses in
         ' UnitMasterTable.
         Select Case (cmbMeterType.Text)
            Case ("ODOMETER")
               strIDField = "OdometerID"
               strDateField = "OdometerDate"
               strMeterField = "LastOdometer"
               strMeterType = "ODOMETER"
            Case ("HOUR METER")
               strIDField = "HourMeterID"
               strDateField = "HourMeterDate"
               strMeterField = "LastHourMeter"
               strMeterType = "HOUR METER"
            Case ("OTHER METER")
               strIDField = "OtherMeterID"
               strDateField = "OtherMeterDate"
               strMeterField = "LastOtherMeter"
               strMeterType = "OTHER METER"
            Case ("FUEL METER")
               strIDField = "FuelMeterID"
               strDateField = "FuelMeterDate"
               strMeterField = "LastFuelMeter"
               strMeterType = "FUEL METER"
         End Select

         ' If no master row is found, the meter number, start date and old reading keep their
         ' initial values: 0, the default date and 0.
         sqlCmd.CommandText = "Select " & strIDField & ", " & strDateField & ", " & strMeterField & " From UnitMasterTable Where (UnitMasterTable.UnitID = " & intUnitID & ");"
         sqlDA.SelectCommand = sqlCmd
         localDT.Clear()
         sqlDA.Fill(localDT)
         ' Example: for ODOMETER with OdometerID 3 and LastOdometer 12500.0, the history row gets
         ' MeterNumber 3 and Reading 12500.0.
         If localDT.Rows.Count > 0 Then
            dRow = localDT.Rows(0)
            intNextMeterNumber = CInt(dRow.Item(strIDField))
            dteStartDate = CDate(dRow.Item(strDateField))
            sngOldMeter = CSng(dRow.Item(strMeterField))
         End If

         ' The stop date comes from the date control, or from today's date when the control holds
         ' DBNull.
         If Not IsDBNull(dDateChanged.UniversalDate) Then
            strStopDate = dDateChanged.UniversalDate.ToString()
         Else
            strStopDate = Today.ToShortDateString()
         End If

         ' The old meter's history row runs from the master table's stored date (StartDate) to the
         ' change date (StopDate). Reading holds its last known value.
         sqlCmd.CommandText = "INSERT INTO [UnitMeterTable] " & _
              "([SystemID], [UnitID], [MeterNumber], [MeterType], [StartDate], [StopDate], [Description], [Reading]) " & _
              "VALUES ( " & _
                      clsConn.SystemID.ToString & ", " & _
                      intUnitID & ", " & _
                      intNextMeterNumber & ", '" & _
                      strMeterType & "', " & _
                      "@StartDate, " & _
                      "@StopDate, " & _
                      "@Description, " & _
                      sngOldMeter & ");"
         sqlCmd.Parameters.AddWithValue("@Description", txtNotes.ValidText.ToString)
         sqlCmd.Parameters.AddWithValue("@StartDate", dteStartDate)
         sqlCmd.Parameters.AddWithValue("@StopDate", CDate(strStopDate))
         ' @Now is unused by the insert. It is added now because the same command and parameter
         ' collection are reused by the update below, which also uses @StopDate.
         sqlCmd.Parameters.AddWithValue("@Now", Now)
         sqlCmd.ExecuteNonQuery()

         ' A non-numeric new reading is saved as 0.
         If IsNumeric(numNewMeter.Value) Then
            sngNewMeter = CSng(numNewMeter.Value)
         Else
            sngNewMeter = 0
         End If
         sngMeterTemp = sngOldMeter - sngNewMeter 'Miles Driven or HoursOperated before a NewMeter was entered 

         ' Sets the last reading to the new meter's value, increments the meter ID so the next
         ' change gets the next MeterNumber, and stores the change date and the current time.
         ' Example: OdometerID 3 becomes 4, and LastOdometer 12500.0 becomes the entered new
         ' reading.
         Select Case cmbMeterType.Text
            Case ("ODOMETER")
               sqlCmd.CommandText = "Update UnitMasterTable Set UnitMasterTable.LastOdometer = " & sngNewMeter.ToString & ", " & _
                                             "UnitMasterTable.OdometerID = UnitMasterTable.OdometerID + 1, " & _
                                             "UnitMasterTable.OdometerDate = @StopDate, " & _
                                             "UnitMasterTable.OdometerUpdate = @Now " & _
                                            "Where (UnitMasterTable.UnitID = " & intUnitID & ");"
            Case ("HOUR METER")
               sqlCmd.CommandText = "Update UnitMasterTable Set UnitMasterTable.LastHourMeter = " & sngNewMeter.ToString & ", " & _
                                             "UnitMasterTable.HourMeterID = UnitMasterTable.HourMeterID + 1, " & _
                                             "UnitMasterTable.HourMeterDate = @StopDate, " & _
                                             "UnitMasterTable.HourMeterUpdate = @Now " & _
                                            "Where (UnitMasterTable.UnitID = " & intUnitID & ");"
            Case ("OTHER METER")
               sqlCmd.CommandText = "Update UnitMasterTable Set UnitMasterTable.LastOtherMeter = " & sngNewMeter.ToString & ", " & _
                                             "UnitMasterTable.OtherMeterID = UnitMasterTable.OtherMeterID + 1, " & _
                                             "UnitMasterTable.OtherMeterDate = @StopDate, " & _
                                             "UnitMasterTable.OtherMeterUpdate = @Now " & _
                                            "Where (UnitMasterTable.UnitID = " & intUnitID & ");"
            Case ("FUEL METER")
               sqlCmd.CommandText = "Update UnitMasterTable Set UnitMasterTable.LastFuelMeter = " & sngNewMeter.ToString & ", " & _
                                             "UnitMasterTable.FuelMeterID = UnitMasterTable.FuelMeterID + 1, " & _
                                             "UnitMasterTable.FuelMeterDate = @StopDate, " & _
                                             "UnitMasterTable.FuelMeterUpdate = @Now " & _
                                            "Where (UnitMasterTable.UnitID = " & intUnitID & ");"
         End Select
         sqlCmd.ExecuteNonQuery()

         ' Commits only after both the insert and the update have run without an exception.
         clsConn.CommitSQLTransaction()

         'Clean up the Form
         listUnitID.ValidText = Space(0)
         ' Resets the unit selection so the next entry starts clean.
         listUnitID.PrimaryKey = 0
         dDateChanged.ValidText = Today.ToShortDateString()
         ' Resetting the index raises SelectedIndexChanged, which refreshes the old-meter box
         ' through GetLastMeter.
         cmbMeterType.SelectedIndex = 0
         numNewMeter.ValidText = 0
         txtNotes.Text = Space(0)

         dRow = Nothing


         'Tell the User the record was added
         MessageBox.Show(clsMessageText.NewMeterSuccess(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

      Catch sqlEx As SqlException
         ' The SQL error is shown first, then both statements are rolled back together.
         MessageBox.Show(clsMessageText.ErrorMessage() & sqlEx.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
         clsConn.RollBackTransaction()
      Catch ex As Exception
         MessageBox.Show(clsMessageText.ErrorMessage() & ex.ToString, clsMessageText.ErrorTitle(), MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
         ' Any other failure, including a bad conversion from the master row, also rolls back the
         ' whole change.
         clsConn.RollBackTransaction()
      Finally
         clsConn.DisposeSQLTransaction()
         ' Runs on both success and failure, so the wait cursor never stays on.
         Me.Cursor = Cursors.Default
      End Try
   End Sub
#End Region

#Region " Private Functions "
   ''' <summary>
   ''' Takes the last reading from the unit list's current row, not from a fresh query, and shows it
   ''' for the chosen type. With no unit selected, it shows 0.
   ''' </summary>
   Private Sub GetLastMeter()

        If Not IsNothing(listUnitID.CurrentRow) Then
            Select Case cmbMeterType.Text
                Case ("ODOMETER")
                    numOldMeter.ValidText = CSng(listUnitID.CurrentRow.Item("LastOdometer"))
                Case ("HOUR METER")
                    numOldMeter.ValidText = CSng(listUnitID.CurrentRow.Item("LastHourMeter"))
                Case ("FUEL METER")
                    numOldMeter.ValidText = CSng(listUnitID.CurrentRow.Item("LastFuelMeter"))
                Case ("OTHER METER")
                    numOldMeter.ValidText = CSng(listUnitID.CurrentRow.Item("LastOtherMeter"))
            End Select
        Else
            numOldMeter.ValidText = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets the meter type to the unit's PrimaryMeter value, or to ODOMETER when no unit is
    ''' selected. That value is expected to be one of the four combo items so the other lookups
    ''' match.
    ''' </summary>
    Private Sub GetPrimaryMeterType()
        If Not IsNothing(listUnitID.CurrentRow) Then
            cmbMeterType.Text = CType(listUnitID.CurrentRow.Item("PrimaryMeter"), String)
        Else
            cmbMeterType.Text = "ODOMETER"
        End If

    End Sub
#End Region

End Class
