''' <summary>
''' Imports semicolon-delimited fuel transactions through the ODBC text driver and inserts one fuel
''' ticket per row. On CreateSchema it writes schema.ini so the driver reads every column as text by
''' position. On OpenImportFile it loads the file into dtODBC in file order. On ProcessTickets each
''' row is resolved to unit and tank through the protected events, then parsed into cost, quantity,
''' date and meter reading, scaled down by ten while OdometerHasTenths is set. The earlier meter
''' reading is then looked up to derive the change and MPG before the insert. Private fields pass
''' each row's values between helpers and the loop, and clsGetMeter recalculates MPG and flags once
''' all rows are in.
''' </summary>
Public Class PhoenixInterface
    Inherits FuelInterface.StandardInterface

    ''' <summary>
    ''' Working values for the row being processed, written by the Calc helpers and read when the
    ''' insert parameters are filled. The reading fields are zeroed at the start of each row.
    ''' </summary>
    Private sngCostPerUnit As Single = 0
    Private sngQuantity As Single = 0
    Private sngNewReading As Single = 0
    Private sngLastReading As Single = 0
    Private sngReadingChange As Single = 0
    Private intMeterNumber As Integer = 0

    ''' <summary>
    ''' Defaults to True; CalcNewReading reads it for every row, and it is exposed through
    ''' OdometerHasTenths.
    ''' </summary>
    Private bOdometerHasTenths As Boolean = True

    ''' <summary>
    ''' Raised with the current row so that a handler can set UnitCodeText or TankCode, which are
    ''' read immediately after the raise.
    ''' </summary>
    Protected Event GetUnitCodeText(ByVal dr As DataRow)
    Protected Event GetTankCode(ByVal dr As DataRow)

    Public Sub New()
        ' Names the file to import; it is used as both the schema.ini section name and the
        ' driver's table name.
        StandardFileName = "FWPhoenix.TXT"
    End Sub

    ''' <summary>
    ''' Writes schema.ini into the import folder, where the text driver reads it to learn the layout
    ''' of the file named in the section header. ImportFilePath is joined directly to the file name,
    ''' so it must end with a path separator.
    ''' </summary>
    Private Sub PhoenixInterface_CreateSchema() Handles MyBase.CreateSchema

        Dim sw As New System.IO.StreamWriter(ImportFilePath & "schema.ini")

        ' The section name must match StandardFileName for the driver to apply these settings to
        ' that file.
        sw.WriteLine("[" & StandardFileName & "]")
        ' There is no header row and fields are separated by semicolons. MaxScanRows 0, together
        ' with every column typed Text, means each value arrives as a string that the Calc helpers
        ' parse themselves.
        sw.WriteLine("ColNameHeader = False")
        sw.WriteLine("Format=Delimited(;)")
        sw.WriteLine("Delimiter =  ;")
        sw.WriteLine("MaxScanRows = 0")
        ' Columns are named by position, so this order must follow the file's field order;
        ' ProcessTickets reads TranNo, Trandate, TranTime, Odometer, Quantity and Price by these
        ' names.
        sw.WriteLine("Col1 = TranNo Text Width 4")
        sw.WriteLine("Col2 = SiteNO Text Width 3")
        sw.WriteLine("Col3 = UnitNO Text Width 10")
        sw.WriteLine("Col4 = TranDate Text Width 10")
        sw.WriteLine("Col5 = TranTime Text Width 5")
        sw.WriteLine("Col6 = UnitCode Text Width 5")
        sw.WriteLine("Col7 = Card2 Text Width 5")
        sw.WriteLine("Col8 = Vehicle Text Width 5")
        sw.WriteLine("Col9 = VehDept Text Width 3")
        sw.WriteLine("Col10 = VehClass Text Width 3")
        sw.WriteLine("Col11 = Driver Text Width 5")
        sw.WriteLine("Col12 = DriverDept Text Width 3")
        sw.WriteLine("Col13 = Odometer Text Width 6")
        sw.WriteLine("Col14 = Misc Text Width 6")
        sw.WriteLine("Col15 = FuelType Text Width 3")
        sw.WriteLine("Col16 = FuelPos Text Width 10")
        sw.WriteLine("Col17 = Quantity Text Width 8")
        sw.WriteLine("Col18 = Sale Text Width 10")
        sw.WriteLine("Col19 = Price Text Width 6")
        sw.WriteLine("Col20 = Tax Text Width 1")
        sw.WriteLine("Col21 = MPG Text Width 5")
        sw.WriteLine("Col22 = CPM Text Width 6")
        sw.WriteLine("Col23 = Term Text Width 3")
        sw.WriteLine("Col24 = NoDate Text Width 350")
        sw.WriteLine("Col25 = NoTime Text Width 350")
        sw.WriteLine("Col26 = VehDesc Text Width 350")
        sw.WriteLine("Col27 = VehDeptDesc Text Width 350")
        sw.WriteLine("Col28 = VehClassDesc Text Width 350")
        sw.WriteLine("Col29 = DriverDesc Text Width 350")
        sw.WriteLine("Col30 = DriverDeptDesc Text  Width 350")
        sw.WriteLine("Col31 = FuelTypeDesc Text  Width 350")
        ' Closing flushes and releases the file so that the driver can read it.
        sw.Close()

    End Sub

    Private Sub PhoenixInterface_OpenImportFile() Handles MyBase.OpenImportFile
        ' The text driver treats the ImportFilePath folder as the database and each file in it as
        ' a table.
        cnODBC.ConnectionString = "DefaultDir=" & ImportFilePath & ";" & _
                                  "DBQ=" & ImportFilePath & ";" & _
                                  "FIL=text;" & _
                                  "PageTimeout=5;" & _
                                  "Driver={Microsoft Text Driver (*.txt; *.csv)};" & _
                                  "UID=admin;"
        cnODBC.Open()

        cmdODBC.Connection = cnODBC
        ' With no Order By clause, rows are processed in the order they appear in the file.
        cmdODBC.CommandText = "Select * From " & StandardFileName & ";"
        daODBC.SelectCommand = cmdODBC
        daODBC.Fill(dtODBC)
    End Sub

    Private Sub PhoenixInterface_ProcessTickets() Handles MyBase.ProcessTickets
        Dim dr As DataRow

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

                ' The unit comes first because PrimaryMeter, the meter numbers and the stored last
                ' readings used below all come from the unit record.
                GetUnitID(dr)
                CalcCostPerUnit(dr)
                CalcQuantity(dr)
                GetReadingDate(dr)

                RaiseEvent GetTankCode(dr)
                GetTankID(TankCode)

                CalcNewReading(dr)

                ' Picks the unit's meter number for its primary meter type; any other text leaves
                ' the value from the previous row.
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

                ' Falls back to the unit record's stored last value only when the new reading
                ' exceeds it. For example, a new reading of 900 with LastHourMeter 850 gives a
                ' change of 50, while with LastHourMeter 950 the last reading stays 0 and the
                ' change is 900.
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

                ' Runs before the cost check, so a missing tank is replaced by the UNKNOWN tank
                ' before any tank cost is fetched.
                If TankID = 0 Then
                    ' Tank is missing from list of available tanks.
                    GetTankID("UNKNOWN")
                End If

                ' A zero or unreadable Price is replaced by the cost of the tank chosen above.
                If sngCostPerUnit = 0 Then
                    ' Get Tank Cost
                    GetTankCost()
                    sngCostPerUnit = UnitCost
                End If

                .Item("@SystemID").Value = clsConn.SystemID
                ' The raw TranNo field is stored as the pump transaction number, without the unit
                ' code.
                .Item("@PumpTransactionNo").Value = dr("TranNo")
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
                ' Uses the possibly substituted cost; for example, 2.5 per unit times 8 units
                ' gives 20.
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

                ' Hour meters store fuel per hour (quantity over reading change), and other meters
                ' store distance per gallon (reading change over quantity), rounded to three
                ' places. Each branch writes 0 when its divisor is zero.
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
        ' UnitCodeText is read right after the event, so the handler must set it for this row
        ' before the unit lookup.
        RaiseEvent GetUnitCodeText(dr)
        GetUnitIDFromUnitCode(UnitCodeText)
        GetUnitRecord()
    End Sub

    ''' <summary>
    ''' Joins the Trandate and TranTime text with a space and parses them with Convert.ToDateTime,
    ''' which uses the current culture, so the date text must be in a form that culture reads. The
    ''' result becomes ReadingDate for the meter lookup and the insert.
    ''' </summary>
    Private Sub GetReadingDate(ByVal dr As DataRow)
        Dim obj As Object
        Dim dtDate As DateTime
        Dim dtTime As String

        obj = dr("Trandate")
        dtTime = Convert.ToString(dr("TranTime"))
        dtDate = New DateTime

        dtDate = Convert.ToDateTime(Convert.ToString(obj) & " " & dtTime)

        ReadingDate = dtDate

    End Sub

    ''' <summary>
    ''' Resolves the tank from the PumpNo column's hose number; Convert.ToInt32 throws if that field
    ''' is not a whole number.
    ''' </summary>
    Private Sub GetTankFromHose(ByVal dr As DataRow)
        GetTankIDFromHoseNo(Convert.ToInt32(dr("PumpNo")))
    End Sub

    Private Sub CalcCostPerUnit(ByVal dr As DataRow)
        ' Convert.ToString turns a DBNull field into empty text, which IsNumeric rejects, so a
        ' missing price becomes 0 and is later replaced by the tank cost.
        Dim str As String = Convert.ToString(dr("Price"))

        If IsNumeric(str) Then
            sngCostPerUnit = Convert.ToSingle(str)
        Else
            sngCostPerUnit = 0
        End If
    End Sub

    Private Sub CalcQuantity(ByVal dr As DataRow)
        ' A missing or non-numeric quantity becomes 0, which makes the total cost 0 and, for
        ' meters other than hour meters, the MPG 0.
        Dim str As String = Convert.ToString(dr("Quantity"))

        If IsNumeric(str) Then
            sngQuantity = Convert.ToSingle(str)
        Else
            sngQuantity = 0
        End If
    End Sub

    ''' <summary>
    ''' The odometer text is divided by ten when OdometerHasTenths is set.
    ''' </summary>
    Private Sub CalcNewReading(ByVal dr As DataRow)
        ' With tenths on, the text 123456 gives 12345.6, and with tenths off it gives 123456.
        ' Missing or non-numeric text gives 0 either way.
        Dim str As String = Convert.ToString(dr("Odometer"))

        If IsNumeric(str) Then
            sngNewReading = Convert.ToSingle(str)
            If bOdometerHasTenths Then
                sngNewReading = sngNewReading / 10
            End If
        Else
            sngNewReading = 0
        End If
    End Sub

#Region "Properties"

    ''' <summary>
    ''' Set this before ProcessTickets runs, since CalcNewReading reads it for every row.
    ''' </summary>
    Public Property OdometerHasTenths() As Boolean
        Get
            Return bOdometerHasTenths
        End Get
        Set(ByVal Value As Boolean)
            bOdometerHasTenths = Value
        End Set
    End Property

#End Region

End Class
