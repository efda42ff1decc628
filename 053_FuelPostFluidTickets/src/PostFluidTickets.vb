' Posts the tagged fluid tickets of the current system from the entry table into posted history.
' Each ticket is read in unit, meter type, meter number and reading order, and then has its
' readings, cost and consumption ratio completed and written back. The same ticket also raises the
' unit's stored meter values and, if it is not an outside purchase, updates its tank. Per-ticket
' state lives in class fields that PostTickets fills before calling the update methods in a fixed
' order. Finally one statement copies every tagged row to PostedFluidTicketTable and another
' deletes them, and every command is bound to the shared connection and its transaction.
Imports System.Data.SqlClient
Imports FuelSharedCmds
Imports FuelStrings

''' <summary>
''' Form that confirms and runs the posting; ConnectionClass must be set before the post button is
''' used, because every command and helper reads clsConn.
''' </summary>
Public Class PostFluidTickets

    ''' <summary>
    ''' Shared connection wrapper; its SQLConnection, SQLTransaction and SystemID feed every command
    ''' built below.
    ''' </summary>
    Private clsConn As FuelConnection.ConnectionClass
    Private clsMeter As New GetMeterClass
    Private clsUnit As New UnitMasterTable
    Private clsTank As New TankCodeTable
    Private clsFormLabels As New FormLabels
    Private clsFormNames As New FormNames
    Private clsMessageText As New MessageText
    Private clsButtonLabels As New ButtonLabels
    Private cmdSelectTickets As SqlCommand
    Private cmdUpdateTickets As SqlCommand
    Private cmdDeleteTickets As SqlCommand
    Private cmdInsertTickets As SqlCommand
    Private cmdUpdateUnitOdometer As SqlCommand
    Private cmdUpdateUnitFuelMeter As SqlCommand
    Private cmdUpdateUnitHourMeter As SqlCommand
    Private cmdUpdateUnitOtherMeter As SqlCommand
    Private dtSelectTickets As DataTable
    Private daSelectTickets As SqlDataAdapter
    Private drSelectTickets As DataRow

    ''' <summary>
    ''' Per-ticket working state: PostTickets loads these from the current row,
    ''' UpdateFluidTicketEntryTable may overwrite readings and costs, and UpdateUnitMasterTable then
    ''' reads the overwritten values.
    ''' </summary>
    Private intSystemID As Integer = 0
    Private intUnitID As Integer = 0
    Private intTicketID As Integer = 0
    Private intTypeFluidID As Integer = 0
    Private intMeterNumber As Integer = 0
    Private dReadingDate As Date = Nothing
    Private strMeterType As String = Space(0)
    Private sngNewReading As Single = 0
    Private sngLastReading As Single = 0
    Private sngQuantity As Single = 0
    Private sngReadingChange As Single = 0
    Private sngChangeFromLastMeter As Single = 0
    Private strFluidCategory As String = Space(0)
    Private sngTotalCost As Single = 0
    Private sngCostPerUnit As Single = 0
    ''' <summary>
    ''' True when the entered value of a ticket is its cost per unit, so the total is derived from
    ''' it; false means the total was entered and the unit cost is derived.
    ''' </summary>
    Private bCostPerUnitEntered As Boolean = False
    Private dStatDate As Date = Nothing
    Private intStatID As Integer = 0
    Private objStatID As Object = Nothing
    Private bMeterReading As Boolean = False
    Private bOutSidePurchase As Boolean = False
    ''' <summary>
    ''' Tank fuel cost for the current ticket, or 0 for outside purchases and for tanks whose cost
    ''' is not positive.
    ''' </summary>
    Private sngFuelCost As Single = 0
    Private sngMPG As Single = 0
    Private intTankID As Integer = 0

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button, then posts; the form closes only when
    ''' PostTickets returns True.
    ''' </summary>
    Private Sub btnPostTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostTickets.Click

        Dim dsResult As DialogResult = MessageBox.Show(clsMessageText.PostTicketsQuestion, clsMessageText.MessageBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        If dsResult = System.Windows.Forms.DialogResult.Yes Then
            ' Both buttons are disabled during posting so the post cannot be started twice or the
            ' form cancelled midway.
            btnCancel.Enabled = False
            btnPostTickets.Enabled = False

            If PostTickets() = True Then
                MessageBox.Show(clsMessageText.PostTicketsComplete(), clsMessageText.MessageBoxTitle(), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' F5 reaches this handler from any control only because KeyPreview is set in Load.
    ''' </summary>
    Private Sub PostFluidTickets_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F5 Then btnPostTickets.PerformClick()

    End Sub

    ''' <summary>
    ''' Loads every caption and instruction from the shared string classes rather than from
    ''' literals.
    ''' </summary>
    Private Sub PostFluidTickets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Cursor = Cursors.WaitCursor

        Me.Text = clsFormNames.PostFluidTickets()
        lblInstructions.Text = clsMessageText.PostTicketsInstructions()
        btnCancel.Text = clsButtonLabels.CancelButton()
        btnPostTickets.Text = clsButtonLabels.PostTicketsFormButton()
        lblPostProgress.Text = clsFormLabels.Progress()

        ' Escape now triggers btnCancel, which closes the form.
        Me.CancelButton = btnCancel

        Me.KeyPreview = True
        Me.ShowInTaskbar = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Write-only injection point for the connection; nothing here creates or opens one.
    ''' </summary>
    WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass
        Set(ByVal Value As FuelConnection.ConnectionClass)
            clsConn = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds all commands, loads the tagged tickets, processes each one, then copies them to
    ''' history and deletes them; it returns True on completion, and any database exception
    ''' propagates to the click handler.
    ''' </summary>
    Private Function PostTickets() As Boolean

        ' Commands must exist before Fill because the adapter uses cmdSelectTickets directly.
        CreateCommands()

        dtSelectTickets = New DataTable
        daSelectTickets = New SqlDataAdapter

        daSelectTickets.SelectCommand = cmdSelectTickets
        daSelectTickets.DeleteCommand = cmdDeleteTickets

        intSystemID = clsConn.SystemID
        daSelectTickets.Fill(dtSelectTickets)

        ' One progress step per ticket; with zero tickets the loop is skipped and only the two
        ' bulk statements run.
        pbPost.Maximum = dtSelectTickets.Rows.Count
        pbPost.Minimum = 0
        pbPost.Step = 1

        ' Rows come sorted by unit, meter type, meter number and new reading, so a unit's readings
        ' on one meter are handled in ascending order.
        For Each drSelectTickets In dtSelectTickets.Rows
            intUnitID = drSelectTickets.Item("UnitID")
            intTypeFluidID = drSelectTickets.Item("TypeFluidID")
            intTicketID = drSelectTickets.Item("TicketID")
            intMeterNumber = drSelectTickets.Item("MeterNumber")
            dReadingDate = drSelectTickets.Item("ReadingDate")
            strMeterType = drSelectTickets.Item("MeterType")
            sngNewReading = drSelectTickets.Item("NewReading")
            sngQuantity = drSelectTickets.Item("Quantity")
            strFluidCategory = drSelectTickets.Item("FluidCategory")
            ' Text of the form year-month-01 is implicitly converted to Date, giving the first day
            ' of the reading's month.
            dStatDate = dReadingDate.Year & "-" & dReadingDate.Month & "-01"
            sngCostPerUnit = drSelectTickets.Item("CostPerUnit")
            bCostPerUnitEntered = drSelectTickets.Item("CostPerUnitEntered")
            sngTotalCost = drSelectTickets.Item("TotalCost")
            bMeterReading = drSelectTickets.Item("MeterReading")
            intTankID = drSelectTickets.Item("TankID")
            bOutSidePurchase = drSelectTickets.Item("OutSidePurchase")

            ' The unit record is re-read for every ticket, after the previous ticket's unit meter
            ' updates, and supplies the fallback last readings.
            clsUnit.GetUnitRecord(intUnitID)

            ' Only tank-supplied tickets look up a tank price; a positive tank FuelCost later
            ' overrides the ticket's own unit cost.
            If bOutSidePurchase = False Then
                clsTank.GetTankRecord(intTankID)
                If clsTank.FuelCost > 0 Then
                    sngFuelCost = clsTank.FuelCost
                Else
                    sngFuelCost = 0
                End If
            Else
                sngFuelCost = 0
            End If

            ' Order matters: the entry update computes sngNewReading, which the unit update then
            ' uses.
            UpdateFluidTicketEntryTable()
            UpdateUnitMasterTable()
            ' Outside purchases leave tank quantities untouched.
            If bOutSidePurchase = False Then
                UpdateTankTable()
            End If

            pbPost.PerformStep()
        Next

        ' The bar is reset to two steps, one for the history insert and one for the delete.
        pbPost.Maximum = 2
        pbPost.Minimum = 0
        pbPost.Step = 1
        pbPost.Value = 0
        pbPost.Refresh()
        Me.Refresh()

        pbPost.PerformStep()
        ' The insert must run before the delete because it copies from the entry rows. Both
        ' statements select this system's rows with Tagged = 1, so history receives the
        ' readings and costs written by the per-ticket updates above.
        cmdInsertTickets.ExecuteNonQuery()

        pbPost.PerformStep()
        cmdDeleteTickets.ExecuteNonQuery()

        ' Detaches the select command from the adapter once posting is done.
        daSelectTickets.SelectCommand = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Completes one ticket's last reading, reading change, new reading, cost and ratio, and writes
    ''' them to its entry row by TicketID.
    ''' </summary>
    Private Sub UpdateFluidTicketEntryTable()
        ' Metered tickets keep their entered new reading and derive the change, e.g. new 10500
        ' minus last 10200 gives 300.
        If bMeterReading Then
            clsMeter.GetLastReading(intUnitID, intTypeFluidID, intMeterNumber, dReadingDate, strMeterType, sngNewReading, intTicketID)
            sngLastReading = clsMeter.LastReading

            ' A last reading of 0 falls back to the unit's stored value for that meter type, and
            ' any unlisted type uses the odometer.
            If sngLastReading = 0 Then
                Select Case strMeterType
                    Case "FUEL METER"
                        sngLastReading = clsUnit.LastFuelMeter
                    Case "HOUR METER"
                        sngLastReading = clsUnit.LastHourMeter
                    Case "OTHER METER"
                        sngLastReading = clsUnit.LastOtherMeter
                    Case Else
                        sngLastReading = clsUnit.LastOdometer
                End Select
            End If

            sngReadingChange = sngNewReading - sngLastReading
        Else
            ' Unmetered tickets pass 1000000000 in the reading position where the metered branch
            ' passes the new reading.
            clsMeter.GetLastReading(intUnitID, intTypeFluidID, intMeterNumber, dReadingDate, strMeterType, 1000000000, intTicketID)
            sngLastReading = clsMeter.LastReading

            If sngLastReading = 0 Then
                Select Case strMeterType
                    Case "FUEL METER"
                        sngLastReading = clsUnit.LastFuelMeter
                    Case "HOUR METER"
                        sngLastReading = clsUnit.LastHourMeter
                    Case "OTHER METER"
                        sngLastReading = clsUnit.LastOtherMeter
                    Case Else
                        sngLastReading = clsUnit.LastOdometer
                End Select
            End If

            ' Here the entered change is kept and the new reading is derived, e.g. change 250 plus
            ' last 10200 gives 10450.
            sngReadingChange = drSelectTickets.Item("ReadingChange")
            sngNewReading = sngReadingChange + sngLastReading
        End If

        ' Outside purchases use only the ticket's own figures; tank tickets prefer the tank price.
        If bOutSidePurchase Then
            ' E.g. quantity 20 at 3.00 per unit gives a total of 60.
            If bCostPerUnitEntered Then
                sngTotalCost = sngQuantity * sngCostPerUnit
            Else
                ' E.g. total 60 over quantity 20 gives 3.00 per unit; a zero quantity gives 0
                ' instead of dividing by zero.
                If sngQuantity <> 0 Then
                    sngCostPerUnit = sngTotalCost / sngQuantity
                Else
                    sngCostPerUnit = 0
                End If
            End If
        Else
            ' E.g. tank cost 2.50 with quantity 40 gives a total of 100 and sets the unit cost to
            ' 2.50.
            If sngFuelCost > 0 Then
                sngTotalCost = sngQuantity * sngFuelCost
                sngCostPerUnit = sngFuelCost
            Else
                ' A tank without a positive cost falls back to the ticket's own cost per unit.
                sngTotalCost = sngQuantity * sngCostPerUnit
            End If
        End If

        ' Hour meters store quantity per hour, e.g. 24 over 8 hours gives 3; other meters store
        ' distance per quantity, e.g. 300 over 15 gives 20; a zero divisor yields 0.
        If strMeterType = "HOUR METER" Then
            If sngReadingChange <> 0 Then
                sngMPG = sngQuantity / sngReadingChange
            Else
                sngMPG = 0
            End If
        Else
            If sngQuantity <> 0 Then
                sngMPG = sngReadingChange / sngQuantity
            Else
                sngMPG = 0
            End If
        End If

        ' Parameters are set by name, so their order here need not match the order they were added
        ' in.
        With cmdUpdateTickets.Parameters
            .Item("@CostPerUnit").Value = sngCostPerUnit
            .Item("@TotalCost").Value = sngTotalCost
            .Item("@MPG").Value = sngMPG
            .Item("@TicketID").Value = intTicketID
            .Item("@LastReading").Value = sngLastReading
            .Item("@ReadingChange").Value = sngReadingChange
            .Item("@NewReading").Value = sngNewReading
        End With

        cmdUpdateTickets.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Raises the unit's stored fuel value and the meter matching the ticket's meter type; each SQL
    ''' update also requires the stored value to be smaller, so a lower value never replaces a
    ''' higher one.
    ''' </summary>
    Private Sub UpdateUnitMasterTable()
        ' Only FUEL category tickets with a nonzero quantity touch the fuel meter, and the
        ' quantity is the value sent.
        If strFluidCategory = "FUEL" AndAlso sngQuantity <> 0 Then
            With cmdUpdateUnitFuelMeter
                .Parameters("@LastFuelMeter").Value = sngQuantity
                .Parameters("@UnitID").Value = intUnitID
                .ExecuteNonQuery()
            End With
        End If

        ' Each case compares against the unit record loaded before this ticket and skips the
        ' database call when the new reading is not higher.
        Select Case strMeterType
            Case "HOUR METER"
                sngChangeFromLastMeter = sngNewReading - clsUnit.LastHourMeter
                If sngChangeFromLastMeter > 0 Then
                    With cmdUpdateUnitHourMeter
                        .Parameters("@LastHourMeter").Value = sngNewReading
                        .Parameters("@UnitID").Value = intUnitID

                        .ExecuteNonQuery()
                    End With
                End If
            Case "OTHER METER"
                sngChangeFromLastMeter = sngNewReading - clsUnit.LastOtherMeter
                If sngChangeFromLastMeter > 0 Then
                    With cmdUpdateUnitOtherMeter
                        .Parameters("@LastOtherMeter").Value = sngNewReading
                        .Parameters("@UnitID").Value = intUnitID

                        .ExecuteNonQuery()
                    End With
                End If
            Case "ODOMETER"
                sngChangeFromLastMeter = sngNewReading - clsUnit.LastOdometer
                If sngChangeFromLastMeter > 0 Then
                    With cmdUpdateUnitOdometer
                        .Parameters("@LastOdometer").Value = sngNewReading
                        .Parameters("@UnitID").Value = intUnitID

                        .ExecuteNonQuery()
                    End With
                End If
        End Select

        ' A negative difference is stored as 0.
        If sngChangeFromLastMeter < 0 Then
            sngChangeFromLastMeter = 0
        End If

    End Sub

    ''' <summary>
    ''' Passes the ticket quantity to the tank helper for the ticket's tank.
    ''' </summary>
    Private Sub UpdateTankTable()
        clsTank.UpdateTank(intTankID, sngQuantity)
    End Sub

    ''' <summary>
    ''' Builds the ticket query, which lists tagged entry rows for this system with their fluid
    ''' category and sorts them for PostTickets.
    ''' </summary>
    Private Sub FluidTicketSelectCommand()
        cmdSelectTickets = New SqlCommand

        cmdSelectTickets.Connection = clsConn.SQLConnection
        ' Enlisting in the shared transaction is needed for the command to run on a connection
        ' that has a transaction open.
        cmdSelectTickets.Transaction = clsConn.SQLTransaction
        ' The inner joins drop tickets without a matching fluid type or tank row, while the insert
        ' and delete filter only on Tagged and SystemID.
        cmdSelectTickets.CommandText = "Select [FluidTicketEntryTable].[TicketID], " & _
        "[FluidTicketEntryTable].[SystemID], " & _
        "[FluidTicketEntryTable].[PumpTransactionNo], " & _
        "[FluidTicketEntryTable].[UnitID], " & _
        "[FluidTicketEntryTable].[ReadingDate], " & _
        "[FluidTicketEntryTable].[TicketDate], " & _
        "[FluidTicketEntryTable].[VendorID], " & _
        "[FluidTicketEntryTable].[TankID], " & _
        "[FluidTicketEntryTable].[TypeFluidID], " & _
        "[TypeFluidCodeTable].[TypeFluidCode], " & _
        "[TypeFluidCodeTable].[FluidCategory], " & _
        "[FluidTicketEntryTable].[TaxID], " & _
        "[FluidTicketEntryTable].[DepartmentID], " & _
        "[FluidTicketEntryTable].[EmployeeID], " & _
        "[FluidTicketEntryTable].[OnOffRoadUse], " & _
        "[FluidTicketEntryTable].[FuelTaxReport], " & _
        "[FluidTicketEntryTable].[OutSidePurchase], " & _
        "[FluidTicketEntryTable].[CostPerUnit], " & _
        "[FluidTicketEntryTable].[TotalCost], " & _
        "[FluidTicketEntryTable].[Quantity], " & _
        "[FluidTicketEntryTable].[FluidUnitOfMeasure], " & _
        "[FluidTicketEntryTable].[CostPerUnitEntered], " & _
        "[FluidTicketEntryTable].[MeterReading], " & _
        "[FluidTicketEntryTable].[MeterType], " & _
        "[FluidTicketEntryTable].[MeterNumber], " & _
        "[FluidTicketEntryTable].[NewReading], " & _
        "[FluidTicketEntryTable].[LastReading], " & _
        "[FluidTicketEntryTable].[ReadingChange], " & _
        "[FluidTicketEntryTable].[Tagged], " & _
        "[FluidTicketEntryTable].[MPG], " & _
        "[FluidTicketEntryTable].[LocationID] " & _
        "FROM [FluidTicketEntryTable] " & _
        "INNER JOIN [TypeFluidCodeTable] " & _
        "ON [FluidTicketEntryTable].[TypeFluidID] = [TypeFluidCodeTable].[TypeFluidID] " & _
        "INNER JOIN [TankCodeTable] " & _
        "ON [FluidTicketEntryTable].[TankID] = [TankCodeTable].[TankID] " & _
        "WHERE ([FluidTicketEntryTable].[SystemID] = " & clsConn.SystemID & ") AND ([FluidTicketEntryTable].[Tagged] = 1) " & _
        "Order By [FluidTicketEntryTable].[UnitID], " & _
        " [FluidTicketEntryTable].[MeterType], " & _
        " [FluidTicketEntryTable].[MeterNumber], " & _
        " [FluidTicketEntryTable].[NewReading];"
    End Sub

    ''' <summary>
    ''' Builds the per-ticket update that writes back the seven computed values, matched by
    ''' TicketID.
    ''' </summary>
    Private Sub FluidTicketUpdateCommand()
        cmdUpdateTickets = New SqlCommand

        'CREATE UPDATE COMMAND AND PARAMETERS
        cmdUpdateTickets.Connection = clsConn.SQLConnection
        cmdUpdateTickets.Transaction = clsConn.SQLTransaction
        cmdUpdateTickets.CommandText = "UPDATE [FluidTicketEntryTable] " & _
        "SET [NewReading] = @NewReading, " & _
        "[LastReading] = @LastReading, " & _
        "[ReadingChange] = @ReadingChange, " & _
        "[CostPerUnit] = @CostPerUnit, " & _
        "[TotalCost] = @TotalCost, " & _
        "[MPG] = @MPG " & _
        "WHERE (([TicketID] = @TicketID));"

        With cmdUpdateTickets.Parameters
            ' Readings are declared with precision 18 and scale 1; cost and ratio parameters below
            ' use scale 4.
            .Add(New SqlParameter("@NewReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "NewReading", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@LastReading", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastReading", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingChange", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "ReadingChange", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@MPG", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 4, "MPG", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TicketID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "TicketID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@CostPerUnit", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 4, "CostPerUnit", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@TotalCost", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 4, "TotalCost", DataRowVersion.Current, False, Nothing, "", "", ""))

        End With
    End Sub

    ''' <summary>
    ''' Builds the delete that removes every tagged entry row for this system; it runs only after
    ''' the history insert.
    ''' </summary>
    Private Sub FluidTicketDeleteCommand()
        cmdDeleteTickets = New SqlCommand

        cmdDeleteTickets.Connection = clsConn.SQLConnection
        cmdDeleteTickets.Transaction = clsConn.SQLTransaction
        cmdDeleteTickets.CommandText = "Delete From [FluidTicketEntryTable] Where ([FluidTicketEntryTable].[Tagged] = 1) " & _
        "AND ([FluidTicketEntryTable].[SystemID] = @SystemID);"
        ' SystemID is read once here, when the command is built.
        cmdDeleteTickets.Parameters.Add("@SystemID", SqlDbType.Int).Value = clsConn.SystemID
    End Sub

    ''' <summary>
    ''' Builds the INSERT ... SELECT that copies every tagged entry row for this system into posted
    ''' history in one statement.
    ''' </summary>
    Private Sub PostedTicketInsertCommand()
        cmdInsertTickets = New SqlCommand

        cmdInsertTickets.Connection = clsConn.SQLConnection
        cmdInsertTickets.Transaction = clsConn.SQLTransaction
        ' Columns are paired by position, so the entry TicketID is stored in TransactionNO; adding
        ' a column needs matching edits in both lists.
        cmdInsertTickets.CommandText = "INSERT INTO [PostedFluidTicketTable] " & _
        "([SystemID], " & _
        "[TransactionNO], " & _
        "[PumpTransactionNo], " & _
        "[UnitID], " & _
        "[ReadingDate], " & _
        "[TicketDate], " & _
        "[VendorID], " & _
        "[TankID], " & _
        "[TypeFluidID], " & _
        "[TaxID], " & _
        "[DepartmentID], " & _
        "[EmployeeID], " & _
        "[OnOffRoadUse], " & _
        "[FuelTaxReport], " & _
        "[OutSidePurchase], " & _
        "[CostPerUnit], " & _
        "[TotalCost], " & _
        "[Quantity], " & _
        "[FluidUnitOfMeasure], " & _
        "[CostPerUnitEntered], " & _
        "[MeterReading], " & _
        "[MeterType], " & _
        "[MeterNumber], " & _
        "[NewReading], " & _
        "[LastReading], " & _
        "[ReadingChange], " & _
        "[MPG], " & _
        "[LocationID]) " & _
        "Select  [FluidTicketEntryTable].[SystemID], " & _
        "[FluidTicketEntryTable].[TicketID], " & _
        "[FluidTicketEntryTable].[PumpTransactionNo], " & _
        "[FluidTicketEntryTable].[UnitID], " & _
        "[FluidTicketEntryTable].[ReadingDate], " & _
        "[FluidTicketEntryTable].[TicketDate], " & _
        "[FluidTicketEntryTable].[VendorID], " & _
        "[FluidTicketEntryTable].[TankID], " & _
        "[FluidTicketEntryTable].[TypeFluidID], " & _
        "[FluidTicketEntryTable].[TaxID], " & _
        "[FluidTicketEntryTable].[DepartmentID], " & _
        "[FluidTicketEntryTable].[EmployeeID], " & _
        "[FluidTicketEntryTable].[OnOffRoadUse], " & _
        "[FluidTicketEntryTable].[FuelTaxReport], " & _
        "[FluidTicketEntryTable].[OutSidePurchase], " & _
        "[FluidTicketEntryTable].[CostPerUnit], " & _
        "[FluidTicketEntryTable].[TotalCost], " & _
        "[FluidTicketEntryTable].[Quantity], " & _
        "[FluidTicketEntryTable].[FluidUnitOfMeasure], " & _
        "[FluidTicketEntryTable].[CostPerUnitEntered], " & _
        "[FluidTicketEntryTable].[MeterReading], " & _
        "[FluidTicketEntryTable].[MeterType], " & _
        "[FluidTicketEntryTable].[MeterNumber], " & _
        "[FluidTicketEntryTable].[NewReading], " & _
        "[FluidTicketEntryTable].[LastReading], " & _
        "[FluidTicketEntryTable].[ReadingChange], " & _
        "[FluidTicketEntryTable].[MPG], " & _
        "[FluidTicketEntryTable].[LocationID] " & _
        "FROM [FluidTicketEntryTable] Where ([FluidTicketEntryTable].[Tagged] = 1) " & _
        "AND ([FluidTicketEntryTable].[SystemID] = @SystemID);"
        cmdInsertTickets.Parameters.Add("@SystemID", SqlDbType.Int).Value = clsConn.SystemID
    End Sub

    ''' <summary>
    ''' Builds the four unit meter updates, each stamping its own update time with GetDate() and
    ''' writing only when the new value exceeds the stored one.
    ''' </summary>
    Private Sub UpdateUnitMetersCommand()
        cmdUpdateUnitOdometer = New SqlCommand

        'CREATE UPDATE COMMAND AND PARAMETERS
        With cmdUpdateUnitOdometer
            .Connection = clsConn.SQLConnection
            .Transaction = clsConn.SQLTransaction
            .CommandText = "Update UnitMasterTable " & _
            "Set LastOdometer = @LastOdometer, " & _
            "OdometerUpdate = GetDate() " & _
            "Where (UnitID = @UnitID) " & _
            "And (LastOdometer < @LastOdometer);"

            With .Parameters
                .Add(New SqlParameter("@LastOdometer", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastOdometer", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With

        ' Same pattern as the odometer command, applied to LastFuelMeter and FuelMeterUpdate.
        cmdUpdateUnitFuelMeter = New SqlCommand

        'CREATE UPDATE COMMAND AND PARAMETERS
        With cmdUpdateUnitFuelMeter
            .Connection = clsConn.SQLConnection
            .Transaction = clsConn.SQLTransaction
            .CommandText = "Update UnitMasterTable " & _
            "Set LastFuelMeter = @LastFuelMeter, " & _
            "FuelMeterUpdate = GetDate() " & _
            "Where (UnitID = @UnitID) " & _
            "And (LastFuelMeter < @LastFuelMeter);"

            With .Parameters
                .Add(New SqlParameter("@LastFuelMeter", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastFuelMeter", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With

        cmdUpdateUnitHourMeter = New SqlCommand

        'CREATE UPDATE COMMAND AND PARAMETERS
        With cmdUpdateUnitHourMeter
            .Connection = clsConn.SQLConnection
            .Transaction = clsConn.SQLTransaction
            .CommandText = "Update UnitMasterTable " & _
            "Set LastHourMeter = @LastHourMeter, " & _
            "HourMeterUpdate = GetDate() " & _
            "Where (UnitID = @UnitID) " & _
            "And (LastHourMeter < @LastHourMeter);"

            With .Parameters
                .Add(New SqlParameter("@LastHourMeter", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastHourMeter", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With

        cmdUpdateUnitOtherMeter = New SqlCommand

        'CREATE UPDATE COMMAND AND PARAMETERS
        With cmdUpdateUnitOtherMeter
            .Connection = clsConn.SQLConnection
            .Transaction = clsConn.SQLTransaction
            .CommandText = "Update UnitMasterTable " & _
            "Set LastOtherMeter = @LastOtherMeter, " & _
            "OtherMeterUpdate = GetDate() " & _
            "Where (UnitID = @UnitID) " & _
            "And (LastOtherMeter < @LastOtherMeter);"

            With .Parameters
                .Add(New SqlParameter("@LastOtherMeter", SqlDbType.Decimal, 0, ParameterDirection.Input, 18, 1, "LastOtherMeter", DataRowVersion.Current, False, Nothing, "", "", ""))
                .Add(New SqlParameter("@UnitID", SqlDbType.Int, 4, ParameterDirection.Input, 0, 0, "UnitID", DataRowVersion.Current, False, Nothing, "", "", ""))
            End With
        End With
    End Sub

    ''' <summary>
    ''' Gives the helper classes the shared connection first, then builds every command, so all work
    ''' shares one connection and transaction.
    ''' </summary>
    Private Sub CreateCommands()
        clsMeter.ConnectionClass = clsConn
        clsUnit.ConnectionClass = clsConn
        clsTank.ConnectionClass = clsConn

        ' Each builder reads clsConn, so the connection must be assigned before PostTickets runs.
        FluidTicketSelectCommand()
        FluidTicketUpdateCommand()
        FluidTicketDeleteCommand()
        PostedTicketInsertCommand()
        UpdateUnitMetersCommand()

    End Sub
End Class
