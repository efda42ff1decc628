''' <summary>
''' Imports fuel transactions from a text file through the ODBC text driver and inserts one fuel
''' ticket per row. When the base class raises OpenImportFile, the whole file is read into dtODBC,
''' sorted by date, time and odometer. On ProcessTickets, each row is resolved to a unit, employee
''' and tank, using text that handlers of the protected events supply. The row is then parsed into
''' cost, quantity, reading date and meter reading, and the earlier meter reading is looked up to
''' derive the change and MPG before the insert. The private fields carry each row's values from the
''' parse helpers into the parameter fill, so those helpers must run first. After all rows are
''' inserted, clsGetMeter recalculates MPG and updates flags.
''' </summary>
Public Class PetroVendInterface
    Inherits FuelInterface.StandardInterface

    ''' <summary>
    ''' Working values for the row being processed: the Calc helpers write them and ProcessTickets
    ''' reads them when filling the insert parameters. The three reading fields are zeroed at the
    ''' start of each row, and cost and quantity are overwritten by their helpers.
    ''' </summary>
    Private sngCostPerUnit As Single = 0
    Private sngQuantity As Single = 0
    Private sngNewReading As Single = 0
    Private sngLastReading As Single = 0
    Private sngReadingChange As Single = 0
    Private intMeterNumber As Integer = 0

    Private bOdometerHasTenths As Boolean = True

    ''' <summary>
    ''' Raised with the current import row so that a handler can set the matching text property;
    ''' ProcessTickets reads UnitCodeText, EmployeeCodeText and TankCode immediately after each
    ''' raise.
    ''' </summary>
    Protected Event GetUnitCodeText(ByVal dr As DataRow)
    Protected Event GetEmployeeText(ByVal dr As DataRow)
    Protected Event GetTankCode(ByVal dr As DataRow)

    Public Sub New()
        ' Serves as the text driver's table name in the select statement, so it must name a file
        ' inside ImportFilePath.
        StandardFileName = "FWPhoenix.TXT"
    End Sub

    Private Sub PetroVendInterface_OpenImportFile() Handles MyBase.OpenImportFile
        ' The text driver treats the ImportFilePath folder as the database and each file in it as
        ' a table, so ImportFilePath is a folder, not the file itself.
        cnODBC.ConnectionString = "DefaultDir=" & ImportFilePath & ";" & _
                                  "DBQ=" & ImportFilePath & ";" & _
                                  "FIL=text;" & _
                                  "PageTimeout=5;" & _
                                  "Driver={Microsoft Text Driver (*.txt; *.csv)};" & _
                                  "UID=admin;"
        cnODBC.Open()

        cmdODBC.Connection = cnODBC
        ' Sorting by date, then time, then odometer makes the tickets insert in chronological
        ' order; rows stamped with the same minute are ordered by increasing odometer.
        cmdODBC.CommandText = "Select * From " & StandardFileName & " Order By TranDate, TranTime, Odometer;"
        daODBC.SelectCommand = cmdODBC
        daODBC.Fill(dtODBC)
    End Sub

    Private Sub PetroVendInterface_ProcessTickets() Handles MyBase.ProcessTickets
        Dim dr As DataRow
        Dim strOdometer As String = Space(0)
        Dim strOverrideCode As String = Space(0)

        ' Every insert runs inside the connection's shared transaction, so the tickets are kept or
        ' dropped together with it.
        cmdInsertTicket.Transaction = clsConn.SQLTransaction

        ' Progress is sized to the row count and advanced once per row, after that row's insert.
        ResetPB(dtODBC.Rows.Count)

        For Each dr In dtODBC.Rows
            With cmdInsertTicket.Parameters

                sngNewReading = 0
                sngLastReading = 0
                sngReadingChange = 0

                ' Note: There could be a problem with two employees 
                ' having the same name. 

                RaiseEvent GetUnitCodeText(dr)
                ' The unit must be resolved first because CreateTranNo and the meter logic below
                ' use UnitCodeText, PrimaryMeter and the unit's stored last readings.
                GetUnitIDFromUnitCode(UnitCodeText)
                GetUnitRecord()

                RaiseEvent GetEmployeeText(dr)
                GetEmployeeCode(EmployeeCodeText)

                RaiseEvent GetTankCode(dr)
                GetTankID(TankCode)

                ' Order matters: GetReadingDate and CalcNewReading feed the last-reading lookup,
                ' and CreateTranNo reuses the UnitCodeText set by the unit event above.
                CalcCostPerUnit(dr)
                CalcQuantity(dr)
                GetReadingDate(dr)
                CalcNewReading(dr)
                CreateTranNo(dr)

                ' Picks which of the unit's meter numbers goes with its primary meter type. Any
                ' other text leaves intMeterNumber at the previous row's value, because this field
                ' is not reset per row.
                Select Case PrimaryMeter
                    Case "ODOMETER"
                        intMeterNumber = OdometerNo
                    Case "HOUR METER"
                        intMeterNumber = HourMeterNo
                    Case "FUEL METER"
                        intMeterNumber = FuelMeterNo
                    Case "OTHER METER"
                        intMeterNumber = OtherMeterNo
                End Select

                clsGetMeter.GetLastReading(UnitID, TypeFluidID, intMeterNumber, ReadingDate, PrimaryMeter, sngNewReading, 0)
                clsGetMeter.GetLastReading(UnitID, TypeFluidID, intMeterNumber, ReadingDate, PrimaryMeter, sngNewReading, 0)
                sngLastReading = clsGetMeter.LastReading

                ' When no earlier reading is found, the unit record's stored last value is used
                ' only if the new reading is above it. Example: a new odometer of 1500 with
                ' LastOdometer 1200 gives a last reading of 1200 and a change of 300; with
                ' LastOdometer 1600 the last reading stays 0 and the change is the full 1500.
                If sngLastReading = 0 Then
                    Select Case PrimaryMeter
                        Case "ODOMETER"
                            If sngNewReading > LastOdometer Then
                                sngLastReading = LastOdometer
                            End If
                        Case "HOUR METER"
                            If sngNewReading > LastHourMeter Then
                                sngLastReading = LastHourMeter
                            End If
                        Case "FUEL METER"
                            If sngNewReading > LastFuelMeter Then
                                sngLastReading = LastFuelMeter
                            End If
                        Case "OTHER METER"
                            If sngNewReading > LastOtherMeter Then
                                sngLastReading = LastOtherMeter
                            End If
                    End Select
                End If

                sngReadingChange = sngNewReading - sngLastReading

                ' Checked after the lookups above, so when the fallback tank is chosen, it is the
                ' tank GetTankCost prices from below.
                If TankID = 0 Then
                    ' Tank is missing from list of available tanks.
                    GetTankID("UNKNOWN")
                End If

                ' A zero cost, including one from non-numeric PricePerUnit text, is replaced by
                ' the tank's unit cost; this runs after the tank fallback so the price comes from
                ' the tank finally chosen.
                If sngCostPerUnit = 0 Then
                    ' Get Tank Cost
                    GetTankCost()
                    sngCostPerUnit = UnitCost
                End If

                .Item("@SystemID").Value = clsConn.SystemID
                .Item("@PumpTransactionNo").Value = TranNumber
                .Item("@UnitID").Value = UnitID
                .Item("@ReadingDate").Value = ReadingDate
                .Item("@TicketDate").Value = Now()
                .Item("@VendorID").Value = 1
                .Item("@TankID").Value = TankID
                .Item("@TypeFluidID").Value = TypeFluidID
                .Item("@TaxID").Value = TaxID
                .Item("@DepartmentID").Value = DepartmentID
                .Item("@EmployeeID").Value = EmployeeID
                .Item("@OnOffRoadUse").Value = OnOffRoadUse
                .Item("@FuelTaxReport").Value = FuelTaxReport
                .Item("@OutsidePurchase").Value = False
                .Item("@CostPerUnit").Value = sngCostPerUnit
                .Item("@Quantity").Value = sngQuantity
                ' Uses the possibly substituted cost; for example, 3.25 per unit times 10 units
                ' gives 32.5.
                .Item("@TotalCost").Value = sngCostPerUnit * sngQuantity
                .Item("@FluidUnitOfMeasure").Value = "GALLONS"
                .Item("@CostPerUnitEntered").Value = True
                .Item("@MeterReading").Value = True
                .Item("@MeterType").Value = PrimaryMeter
                .Item("@MeterNumber").Value = intMeterNumber
                .Item("@NewReading").Value = sngNewReading
                .Item("@LastReading").Value = sngLastReading
                .Item("@ReadingChange").Value = sngReadingChange
                .Item("@Tagged").Value = True

                ' For hour meters the value is fuel per hour (6 gallons over 3 hours gives 2);
                ' otherwise it is distance per gallon (240 over 12 gallons gives 20). Each branch
                ' writes 0 when its divisor is zero.
                If PrimaryMeter = "HOUR METER" Then
                    If sngReadingChange = 0 Then
                        .Item("@MPG").Value = 0
                    Else
                        .Item("@MPG").Value = Math.Round(sngQuantity / sngReadingChange, 3)
                    End If
                Else
                    If sngQuantity = 0 Then
                        .Item("@MPG").Value = 0
                    Else
                        .Item("@MPG").Value = Math.Round(sngReadingChange / sngQuantity, 3)
                    End If
                End If

                .Item("@LocationID").Value = LocationID

                cmdInsertTicket.ExecuteNonQuery()

            End With

            UpdatePB()

        Next

        ' Called once after the loop, when every row of the file has been inserted.
        clsGetMeter.CalculateMPG()
        clsGetMeter.UpdateFlags()

    End Sub

    Private Sub GetUnitID(ByVal dr As DataRow)
        GetUnitIDFromUnitCode(CStr(dr("Vehicle")))
        GetUnitRecord()
    End Sub

    Private Sub GetReadingDate(ByVal dr As DataRow)
        Dim dtDate As DateTime
        Dim dtTime As String
        Dim dtStr As String

        ' Right takes the last two characters as the day, so TranDate must be exactly eight
        ' characters for the rearranged date to come out right.
        dtStr = CStr(dr("TranDate"))
        dtTime = CStr(dr("TranTime"))
        dtDate = New DateTime

        ' TranDate is YYYYMMDD text and is rearranged to YYYY-MM-DD, which Convert.ToDateTime
        ' reads alike in every culture.
        dtStr = Left(dtStr, 4) & "-" & Mid(dtStr, 5, 2) & "-" & Right(dtStr, 2)

        ' TranTime is appended after a space and parsed together with the date; the result becomes
        ' ReadingDate, which the meter lookup and the insert both use.
        dtDate = Convert.ToDateTime(dtStr & " " & dtTime)

        ReadingDate = dtDate

    End Sub

    ''' <summary>
    ''' Resolves the tank from the PumpNo column's hose number; Convert.ToInt32 throws if that field
    ''' is not a whole number.
    ''' </summary>
    Private Sub GetTankFromHose(ByVal dr As DataRow)
        GetTankIDFromHoseNo(Convert.ToInt32(dr("PumpNo")))
    End Sub

    ''' <summary>
    ''' Non-numeric price text gives 0, which ProcessTickets later replaces with the tank cost.
    ''' </summary>
    Private Sub CalcCostPerUnit(ByVal dr As DataRow)
        Dim str As String = CStr(dr("PricePerUnit"))

        If IsNumeric(str) Then
            sngCostPerUnit = Convert.ToSingle(str)
        Else
            sngCostPerUnit = 0
        End If
    End Sub

    ''' <summary>
    ''' Non-numeric quantity text gives 0, which makes the total cost 0 and the MPG 0 for meters
    ''' other than hour meters.
    ''' </summary>
    Private Sub CalcQuantity(ByVal dr As DataRow)
        Dim str As String = CStr(dr("Quantity"))

        If IsNumeric(str) Then
            sngQuantity = Convert.ToSingle(str)
        Else
            sngQuantity = 0
        End If
    End Sub

    ''' <summary>
    ''' The Odometer column supplies the new reading whatever the unit's primary meter is; the value
    ''' is used as read, and non-numeric text gives 0.
    ''' </summary>
    Private Sub CalcNewReading(ByVal dr As DataRow)
        Dim str As String = CStr(dr("Odometer"))

        If IsNumeric(str) Then
            sngNewReading = Convert.ToSingle(str)
        Else
            sngNewReading = 0
        End If
    End Sub

    Private Sub CreateTranNo(ByVal dr As DataRow)
        ' Joins SeqNo and the unit code with a spaced dash, so SeqNo 1042 and unit T17 give "1042
        ' -  T17". It relies on UnitCodeText already being set for this row.
        TranNumber = CStr(dr("SeqNo")) & "  -  " & UnitCodeText
    End Sub

End Class
