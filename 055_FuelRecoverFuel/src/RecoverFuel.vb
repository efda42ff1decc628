' Rebuilds the LastReading chain of posted fluid tickets for the current system from a chosen
' start date, then recomputes each ticket's reading change and the ratio stored in its MPG column.
' Recalculate has CreateCommands build five commands and binds them to the connection and
' transaction of the ConnectionClass object set through the write-only property. It fills a table
' of tickets and walks it in sorted order, giving each ticket the previous ticket's NewReading as
' its LastReading within one unit, fluid type, meter type and meter number. Three set-based
' updates follow, and all of the work commits in a single transaction.
Imports System.Data.SqlClient

Public Class RecoverFuel

#Region "Class level declarations."

    ''' <summary>
    ''' Source of the connection, transaction and SystemID; it must be set through ConnectionClass
    ''' before the recover button is clicked, because Recalculate uses it without a check.
    ''' </summary>
    Private clsConn As FuelConnection.ConnectionClass
    Private clsFormLabels As New FuelStrings.FormLabels
    Private clsFormNames As New FuelStrings.FormNames
    Private clsMessageText As New FuelStrings.MessageText
    Private clsButtonLabels As New FuelStrings.ButtonLabels

    Private cmdSelectTickets As SqlCommand
    Private cmdUpdateTickets As SqlCommand
    Private cmdCalcChange As SqlCommand
    Private cmdUpdateMPG As SqlCommand
    Private cmdUpdateGPH As SqlCommand

    Private sqlDA As SqlDataAdapter

    ''' <summary>
    ''' Key of the row being processed; it is compared against the Last key fields to decide whether
    ''' the row continues the current chain.
    ''' </summary>
    Private intCurrentUnitID As Integer = 0
    Private strCurrentMeterType As String = Space(0)
    Private intCurrentMeterNumber As Integer = 0
    Private intCurrentTypeFluidID As Integer = 0

    ''' <summary>
    ''' Key of the chain being built; Recalculate resets it at the start of each run so a key from
    ''' an earlier run does not carry over.
    ''' </summary>
    Private intLastUnitID As Integer = 0
    Private strLastMeterType As String = Space(0)
    Private intLastMeterNumber As Integer = 0
    Private intLastTypeFluidID As Integer = 0

    ''' <summary>
    ''' NewReading of the previous row in the chain, which becomes the next row's LastReading.
    ''' </summary>
    Private sngLastReading As Single = 0

#End Region

#Region "Button event handlers."

    ''' <summary>
    ''' The form closes whether or not the recovery succeeded, because Recalculate catches and
    ''' reports its own errors.
    ''' </summary>
    Private Sub btnRecoverFluidTickets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecoverFluidTickets.Click

        Recalculate()

        Me.Close()

    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        Me.Close()

    End Sub

#End Region

#Region "Form event handlers."

    ''' <summary>
    ''' Focus goes back to Cancel each time the form is activated, so the recover button is never
    ''' the focused control.
    ''' </summary>
    Private Sub RecoverFuel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        btnCancel.Focus()

    End Sub

    ''' <summary>
    ''' Only references are dropped here; the connection object is not closed by this form.
    ''' </summary>
    Private Sub RecoverFuel_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        clsFormLabels = Nothing
        clsFormNames = Nothing
        clsMessageText = Nothing
        clsButtonLabels = Nothing

        cmdSelectTickets = Nothing
        cmdUpdateTickets = Nothing
        cmdCalcChange = Nothing
        cmdUpdateMPG = Nothing
        cmdUpdateGPH = Nothing

        sqlDA = Nothing

        clsConn = Nothing

    End Sub

    Private Sub RecoverFuel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = clsFormNames.RecoverFluidTickets

        lblInstructions.Text = clsMessageText.RecoverFluidTicketInstructions

        lblProgress.Text = clsFormLabels.Progress

        btnRecoverFluidTickets.Text = clsButtonLabels.RecoverTicketsButton
        btnCancel.Text = clsButtonLabels.CancelButton

        lblStartDate.Text = clsFormLabels.StartDate

        ' With range validation off, any start date can be chosen; the default is exactly one year
        ' before the moment the form loads.
        dStartDate.ValidateDateRange = False
        dStartDate.ValidText = DateAdd(Microsoft.VisualBasic.DateInterval.Year, -1, Now)

        Me.StartPosition = FormStartPosition.CenterScreen

        Me.ShowInTaskbar = False

    End Sub

#End Region

#Region "FuelConnection property."

    Public WriteOnly Property ConnectionClass() As FuelConnection.ConnectionClass

        Set(ByVal Value As FuelConnection.ConnectionClass)

            clsConn = Value

        End Set

    End Property

#End Region

#Region "Routine to recalculate everything."

    ''' <summary>
    ''' The order of the steps matters: LastReading values must be chained before ReadingChange is
    ''' computed, and ReadingChange must exist before either ratio update reads it.
    ''' </summary>
    Private Sub Recalculate()

        Dim row As DataRow
        Dim dt As DataTable

        Try

            dt = New DataTable

            intLastUnitID = 0
            strLastMeterType = Space(0)
            intLastMeterNumber = 0
            intLastTypeFluidID = 0

            sngLastReading = 0

            Cursor = Cursors.WaitCursor

            ' Commands are rebuilt on every run, so parameters never pile up across runs.
            CreateCommands()

            ' Every command is given this transaction, because SqlClient refuses to run a command
            ' on a connection with a pending local transaction unless the command is enlisted in
            ' it.
            clsConn.CreateSQLTransaction()

            cmdSelectTickets.Connection = clsConn.SQLConnection
            cmdSelectTickets.Transaction = clsConn.SQLTransaction

            cmdUpdateTickets.Connection = clsConn.SQLConnection
            cmdUpdateTickets.Transaction = clsConn.SQLTransaction

            cmdCalcChange.Connection = clsConn.SQLConnection
            cmdCalcChange.Transaction = clsConn.SQLTransaction

            cmdUpdateMPG.Connection = clsConn.SQLConnection
            cmdUpdateMPG.Transaction = clsConn.SQLTransaction

            cmdUpdateGPH.Connection = clsConn.SQLConnection
            cmdUpdateGPH.Transaction = clsConn.SQLTransaction

            cmdSelectTickets.Parameters("@SystemID").Value = clsConn.SystemID
            cmdSelectTickets.Parameters("@ReadingDate").Value = dStartDate.UniversalDate

            ' Fill runs cmdSelectTickets inside the open transaction, so the rows come only from
            ' the chosen system on or after the start date.
            sqlDA.Fill(dt)

            ' One progress step is taken for each fetched ticket.
            pbBar.Maximum = dt.Rows.Count
            pbBar.Step = 1
            pbBar.Value = 0

            ' Rows arrive ordered by unit, fluid type, meter type, meter number, reading date and
            ' new reading. The chaining below depends on that order.
            For Each row In dt.Rows

                intCurrentUnitID = row("UnitID")
                strCurrentMeterType = row("MeterType")
                intCurrentMeterNumber = row("MeterNumber")
                intCurrentTypeFluidID = row("TypeFluidID")

                ' Example: one meter with NewReadings 100, 150 and 210. The first row only stores
                ' 100, the second gets LastReading 100, and the third gets 150. The first row of
                ' each chain keeps its stored LastReading, because tickets before the start date
                ' are never read.
                If intCurrentUnitID = intLastUnitID And strCurrentMeterType = strLastMeterType And intCurrentMeterNumber = intLastMeterNumber And intCurrentTypeFluidID = intLastTypeFluidID Then

                    With cmdUpdateTickets.Parameters

                        .Item("@TicketID").Value = CInt(row("TicketID"))
                        .Item("@LastReading").Value = sngLastReading

                    End With

                    ' @LastReading already holds the previous value, so moving sngLastReading
                    ' forward before the execute does not affect this update.
                    sngLastReading = CSng(row("NewReading"))

                    cmdUpdateTickets.ExecuteNonQuery()

                Else

                    ' A new key starts a new chain; this row's ticket is not updated, and its
                    ' reading becomes the seed for the next row.
                    intLastUnitID = row("UnitID")
                    strLastMeterType = row("MeterType")
                    intLastMeterNumber = row("MeterNumber")
                    intLastTypeFluidID = row("TypeFluidID")

                    sngLastReading = CSng(row("NewReading"))

                End If

                pbBar.PerformStep()
                pbBar.Refresh()

            Next

            pbBar.Maximum = dt.Rows.Count
            pbBar.Step = 1
            pbBar.Value = 0

            ' The bar is reused for the three set-based updates, one step each, so the final
            ' maximum is 3.
            pbBar.Maximum = 3
            pbBar.Refresh()

            ' The same system and date filter as the select keeps this update to the tickets that
            ' were just chained.
            With cmdCalcChange.Parameters

                .Item("@SystemID").Value = clsConn.SystemID
                .Item("@ReadingDate").Value = dStartDate.UniversalDate

            End With

            ' Example: with NewReading 150 and LastReading 100, ReadingChange becomes 50.
            cmdCalcChange.ExecuteNonQuery()

            pbBar.PerformStep()
            pbBar.Refresh()

            With cmdUpdateMPG.Parameters

                .Item("@SystemID").Value = clsConn.SystemID
                .Item("@ReadingDate").Value = dStartDate.UniversalDate

            End With

            ' Example: a ReadingChange of 50 on a ticket with Quantity 10 stores 5 in MPG.
            cmdUpdateMPG.ExecuteNonQuery()

            pbBar.PerformStep()
            pbBar.Refresh()

            With cmdUpdateGPH.Parameters

                .Item("@SystemID").Value = clsConn.SystemID
                .Item("@ReadingDate").Value = dStartDate.UniversalDate

            End With

            ' Example: for an hour meter, a Quantity of 10 over a ReadingChange of 50 stores 0.2
            ' in the MPG column.
            cmdUpdateGPH.ExecuteNonQuery()

            pbBar.PerformStep()
            pbBar.Refresh()

            ' The commit happens only after all four stages succeed; any exception skips it.
            clsConn.CommitSQLTransaction()

            row = Nothing
            dt = Nothing

            MessageBox.Show(clsMessageText.RecoverFluidTicketSuccess, clsMessageText.MessageBoxTitle, _
                                                  MessageBoxButtons.OK, _
                                                  MessageBoxIcon.Exclamation, _
                                                  MessageBoxDefaultButton.Button1)

        Catch exc As Exception

            ' The full exception text is shown, and the uncommitted transaction is discarded when
            ' the Finally block disposes it, because disposing an uncommitted SqlTransaction rolls
            ' it back.
            MessageBox.Show(exc.ToString, clsMessageText.MessageBoxTitle, _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Stop, _
                                 MessageBoxDefaultButton.Button1)

        Finally

            ' This runs on success and on failure, so the transaction object never stays open
            ' after a run.
            clsConn.SQLTransaction.Dispose()

            Cursor = Cursors.Default

        End Try

    End Sub

#End Region

#Region "Routine to handle the commands."

    ''' <summary>
    ''' Builds commands without a connection; Recalculate attaches the connection and transaction
    ''' afterwards.
    ''' </summary>
    Private Sub CreateCommands()

        cmdSelectTickets = New SqlCommand

        ' The ORDER BY decides which ticket counts as the previous one; tickets with the same
        ' reading date are ordered by NewReading.
        cmdSelectTickets.CommandText = "SELECT [PostedFluidTicketTable].[TicketID], [PostedFluidTicketTable].[SystemID], [PostedFluidTicketTable].[UnitID], [PostedFluidTicketTable].[ReadingDate], [PostedFluidTicketTable].[Quantity], [PostedFluidTicketTable].[TypeFluidID], [PostedFluidTicketTable].[MeterType], [PostedFluidTicketTable].[MeterNumber], [PostedFluidTicketTable].[NewReading], [PostedFluidTicketTable].[LastReading]  FROM [PostedFluidTicketTable] WHERE ([PostedFluidTicketTable].[SystemID] = @SystemID) AND ([PostedFluidTicketTable].[ReadingDate] >= @ReadingDate) ORDER BY [PostedFluidTicketTable].[UnitID], [PostedFluidTicketTable].[TypeFluidID], [PostedFluidTicketTable].[MeterType], [PostedFluidTicketTable].[MeterNumber], [PostedFluidTicketTable].[ReadingDate], [PostedFluidTicketTable].[NewReading];"

        With cmdSelectTickets.Parameters

            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, CByte(0), CByte(0), "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 0, ParameterDirection.Input, CByte(0), CByte(0), "ReadingDate", DataRowVersion.Current, False, Nothing, "", "", ""))

        End With

        sqlDA = New SqlDataAdapter

        ' The adapter is used only to fill the table, so the source-column settings on the
        ' parameters have no effect here.
        sqlDA.SelectCommand = cmdSelectTickets

        cmdUpdateTickets = New SqlCommand

        cmdUpdateTickets.CommandText = "Update [PostedFluidTicketTable] Set [PostedFluidTicketTable].[LastReading] = @LastReading WHERE ([PostedFluidTicketTable].[TicketID] = @TicketID);"

        With cmdUpdateTickets.Parameters

            .Add(New SqlParameter("@TicketID", SqlDbType.Int, 4, ParameterDirection.Input, CByte(0), CByte(0), "TicketID", DataRowVersion.Current, False, Nothing, "", "", ""))
            ' LastReading is sent as a decimal with precision 18 and scale 1, while the value
            ' assigned to it is a Single.
            .Add(New SqlParameter("@LastReading", SqlDbType.Decimal, 0, ParameterDirection.Input, CByte(18), CByte(1), "LastReading", DataRowVersion.Current, False, Nothing, "", "", ""))

        End With

        cmdCalcChange = New SqlCommand

        ' Negative changes are stored as they are; no sign check is made.
        cmdCalcChange.CommandText = "Update [PostedFluidTicketTable] Set [PostedFluidTicketTable].[ReadingChange] = [PostedFluidTicketTable].[NewReading] - [PostedFluidTicketTable].[LastReading]WHERE ([PostedFluidTicketTable].[SystemID] = @SystemID) AND ([PostedFluidTicketTable].[ReadingDate] >= @ReadingDate);"

        With cmdCalcChange.Parameters

            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, CByte(0), CByte(0), "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 0, ParameterDirection.Input, CByte(0), CByte(0), "ReadingDate", DataRowVersion.Current, False, Nothing, "", "", ""))

        End With

        cmdUpdateMPG = New SqlCommand

        ' Tickets with a zero Quantity are skipped so the division cannot fail, and hour meters
        ' are left to cmdUpdateGPH.
        cmdUpdateMPG.CommandText = "Update [PostedFluidTicketTable] Set [PostedFluidTicketTable].[MPG] = [PostedFluidTicketTable].[ReadingChange] / [PostedFluidTicketTable].[Quantity]  WHERE ([PostedFluidTicketTable].[Quantity] <> 0) AND ([PostedFluidTicketTable].[MeterType] <> 'HOUR METER')AND ([PostedFluidTicketTable].[SystemID] = @SystemID) AND ([PostedFluidTicketTable].[ReadingDate] >= @ReadingDate);"

        With cmdUpdateMPG.Parameters

            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, CByte(0), CByte(0), "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 0, ParameterDirection.Input, CByte(0), CByte(0), "ReadingDate", DataRowVersion.Current, False, Nothing, "", "", ""))

        End With

        cmdUpdateGPH = New SqlCommand

        ' Hour meters write quantity per reading unit into the same MPG column; tickets with a
        ' zero ReadingChange are skipped so the division cannot fail.
        cmdUpdateGPH.CommandText = "Update [PostedFluidTicketTable] Set [PostedFluidTicketTable].[MPG] = [PostedFluidTicketTable].[Quantity] / [PostedFluidTicketTable].[ReadingChange]   WHERE ([PostedFluidTicketTable].[ReadingChange] <> 0) AND ([PostedFluidTicketTable].[MeterType] = 'HOUR METER')AND ([PostedFluidTicketTable].[SystemID] = @SystemID) AND ([PostedFluidTicketTable].[ReadingDate] >= @ReadingDate);"

        With cmdUpdateGPH.Parameters

            .Add(New SqlParameter("@SystemID", SqlDbType.Int, 0, ParameterDirection.Input, CByte(0), CByte(0), "SystemID", DataRowVersion.Current, False, Nothing, "", "", ""))
            .Add(New SqlParameter("@ReadingDate", SqlDbType.DateTime, 0, ParameterDirection.Input, CByte(0), CByte(0), "ReadingDate", DataRowVersion.Current, False, Nothing, "", "", ""))

        End With

    End Sub

#End Region

End Class
