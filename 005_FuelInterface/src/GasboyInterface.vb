Option Strict On
Option Explicit On

Imports System.IO
Imports System.Data.Odbc
Imports System.Data.SqlClient

''' <summary>
''' Gasboy import: reads the fixed-width export through the ODBC text driver and inserts one fuel
''' ticket per transaction row.
''' </summary>
Public Class GasboyInterface
    Inherits StandardInterface

    ''' <summary>
    ''' Per-row working values. The Calc methods overwrite cost, quantity and new reading for every
    ''' row, and the reading fields are reset before each row.
    ''' </summary>
    Private sngCostPerUnit As Single
    Private sngQuantity As Single
    Private sngNewReading As Single
    Private sngLastReading As Single
    Private sngReadingChange As Single
    Private intMeterNumber As Integer

    ' This flag is for Apollo Cards and some Exxon Cards; it indicates
    ' that the Odometer field gives us the Odometer reading in tenths
    Private bOdometerHasTenths As Boolean

    Public Sub New()
        MyBase.New()

        ' Initialize some variables
        sngCostPerUnit = 0
        sngQuantity = 0
        sngNewReading = 0
        sngLastReading = 0
        sngReadingChange = 0
        intMeterNumber = 0
        ' Odometer values default to having a tenths digit. Set OdometerHasTenths to False for
        ' exports whose odometer is a whole number.
        bOdometerHasTenths = True

        Me.StandardFileName = "FWGasBoy.TXT"

    End Sub

    Private Sub GasboyInterface_CreateSchema() Handles Me.CreateSchema

        ' ImportFilePath is joined to the file name directly, so it must end with a path
        ' separator. StreamWriter replaces any existing schema.ini.
        Dim sw As New StreamWriter(Me.ImportFilePath & "schema.ini")

        ' The text driver finds these column settings by section name, so the section must equal
        ' the file name queried in OpenImportFile. Widths are taken left to right and must match
        ' the export's record layout.
        sw.WriteLine("[" + StandardFileName + "]")
        sw.WriteLine("ColNameHeader = False")
        sw.WriteLine("Format = Fixedlength")
        sw.WriteLine("MaxScanRows = 0")
        sw.WriteLine("Col1 = SystemType Text Width 1")
        sw.WriteLine("Col2 = SiteID Text Width 6")
        sw.WriteLine("Col3 = TranNo Text Width 6")
        sw.WriteLine("Col4 = CFNNo Text Width 4")
        sw.WriteLine("Col5 = CFNStatus Text Width 1")
        sw.WriteLine("Col6 = TotalCost Text Width 8")
        sw.WriteLine("Col7 = CFNAcct Text Width 1")
        sw.WriteLine("Col8 = TranType Text Width 1")
        sw.WriteLine("Col9 = ProductCode Text Width 2")
        sw.WriteLine("Col10 = UnitPrice Text Width 4")
        sw.WriteLine("Col11 = Quantity Text Width 8")
        sw.WriteLine("Col12 = Hours Text Width 8")
        sw.WriteLine("Col13 = Odometer Text Width 8")
        sw.WriteLine("Col14 = PumpNo Text Width 2")
        sw.WriteLine("Col15 = TranDate Text Width 8")
        sw.WriteLine("Col16 = TranTime Text Width 4")
        sw.WriteLine("Col17 = ErrorCode Text Width 2")
        sw.WriteLine("Col18 = CFNAuth Text Width 6")
        sw.WriteLine("Col19 = CardNumber Text Width 6")
        sw.WriteLine("Col20 = Key1 Text Width 6")
        sw.WriteLine("Col21 = Key2 Text Width 6")
        sw.WriteLine("Col22 = AcctFieldLength Text Width 2")
        sw.WriteLine("Col23 = UserField Text Width 30")
        sw.WriteLine("Col24 = Manual Text Width 20")
        sw.WriteLine("Col25 = CFNNos Text Width 3")
        sw.WriteLine("Col26 = TranType2 Text Width 1")
        sw.WriteLine("Col27 = CFNNo2 Text Width 28")
        sw.WriteLine("Col28 = MPG Text Width 4")
        sw.WriteLine("Col29 = Miles Text Width 4")
        sw.Close()

    End Sub

    Private Sub GasboyInterface_OpenImportFile() Handles Me.OpenImportFile

        ' Open the text file connection using ODBC

        cnODBC.ConnectionString = "DefaultDir=" & Me.ImportFilePath & ";" & _
            "DBQ=" & Me.ImportFilePath & ";" & _
            "FIL=text;PageTimeout=5;" & _
            "Driver={Microsoft Text Driver (*.txt; *.csv)};" & _
            "UID=admin;"

        ' The driver reads schema.ini from the folder given here, so CreateSchema must have
        ' written it to ImportFilePath before this opens.
        cnODBC.Open()

        ' Create the SQL statement.
        cmdODBC.Connection = cnODBC
        ' Every column is declared Text, so this sort compares strings. It matches numeric order
        ' only while values keep equal width. Tickets are inserted in this order.
        cmdODBC.CommandText = "Select * From " + Me.StandardFileName + " Order By TranNo, TranDate, TranTime, Odometer;"

        daODBC.SelectCommand = cmdODBC
        ' Fill loads the whole file into dtODBC before any ticket is processed.
        daODBC.Fill(dtODBC)

    End Sub

    Private Sub GasboyInterface_ProcessTickets() Handles Me.ProcessTickets

        ' Assign the transaction in effect to handle the insert
        cmdInsertTicket.Transaction = Me.clsConn.SQLTransaction

        ' Set the progress bar to the number of rows
        Call ResetPB(Me.dtODBC.Rows.Count)

        ' The steps below depend on their order. GetUnitID sets the text that GetTranNo uses, and
        ' the reading date, new reading and meter number must all be set before GetLastReading is
        ' called.
        For Each dr As DataRow In Me.dtODBC.Rows

            ' Make sure the RecordType column is not null.  If it is, then
            ' we've probably got a row at the end of the text file that has
            ' just a CR/LF.  Otherwise, process the row.
            If Not IsDBNull(dr.Item("SystemType")) Then

                ' Set up a parameter collection for the INSERT command
                With Me.cmdInsertTicket.Parameters

                    ' Initialize some variables
                    sngNewReading = 0
                    sngLastReading = 0
                    sngReadingChange = 0

                    ' Determine which unit the ticket belongs to
                    Call GetUnitID(dr)

                    ' Calculate the cost per unit
                    Call CalcCostPerUnit(dr)

                    ' Calculate the quantity
                    Call CalcQuantity(dr)

                    ' Calculate the reading date
                    Call GetReadingDate(dr)

                    ' Get the tank from the hose number
                    Call GetTankFromHose(dr)

                    ' Calculate the new reading
                    Call CalcNewReading(dr)

                    ' Calculate the tran number
                    Call GetTranNo(dr)

                    ' Set up the meter number
                    Select Case PrimaryMeter
                        ' If PrimaryMeter matches none of these cases, intMeterNumber keeps the
                        ' value from the previous row, or 0 on the first row.
                        Case "ODOMETER"
                            intMeterNumber = OdometerNo

                        Case "HOUR METER"
                            intMeterNumber = HourMeterNo

                        Case "FUEL METER"
                            intMeterNumber = FuelMeterNo

                        Case "OTHER METER"
                            intMeterNumber = OtherMeterNo

                    End Select

                    ' Get the last reading
                    Me.clsGetMeter.GetLastReading(Me.UnitID, Me.TypeFluidID, intMeterNumber, Me.ReadingDate, Me.PrimaryMeter, Me.sngNewReading, 0)

                    ' If there is no last reading, just set the last reading equal to the highest last reading for the current unit.  This will occur
                    ' when inserting tickets that predate all tickets for the unit.  Otherwise, just use the last entered reading.
                    Me.sngLastReading = Me.clsGetMeter.LastReading

                    ' The unit's stored last reading is used only when the new reading is above
                    ' it. Otherwise the last reading stays zero and the change equals the whole
                    ' new reading.
                    If sngLastReading = 0 Then
                        Select Case Me.PrimaryMeter
                            Case "ODOMETER"
                                If sngNewReading > Me.LastOdometer Then
                                    sngLastReading = Me.LastOdometer
                                End If
                            Case "HOUR METER"
                                If sngNewReading > Me.LastHourMeter Then
                                    sngLastReading = Me.LastHourMeter
                                End If
                            Case "FUEL METER"
                                If sngNewReading > Me.LastFuelMeter Then
                                    sngLastReading = Me.LastFuelMeter
                                End If
                            Case "OTHER METER"
                                If sngNewReading > LastOtherMeter Then
                                    sngLastReading = LastOtherMeter
                                End If
                        End Select
                    End If
                    ' Calculate the reading change
                    sngReadingChange = sngNewReading - sngLastReading

                    ' Set the tank ID to the tank ID corresponding to a department ID based on the units belonging to the department,
                    ' the tanks belonging to the department, and the hoses belonging to the tank.  Department ID is retrieved as part
                    ' of getting the tank ID.  If this fails, set the tank ID to be the tank ID for an Unknown tank in the SA_Tank_Def
                    ' table.
                    If Me.TankID = 0 Then
                        Call Me.GetTankID("UNKNOWN")
                    End If

                    ' If the cost per unit was not calculated for this fuel tran from the process above, then get the current
                    ' tank cost of the tank identified previously (TankID).  This may not provide the true cost at the time
                    ' of the ticket, but it's the best we can do.  When costs are first set up, we should make sure that all
                    ' tanks begin with a cost to avoid this situation.
                    If sngCostPerUnit = 0 Then
                        Call Me.GetTankCost()
                        sngCostPerUnit = Me.UnitCost
                    End If

                    ' Gather all the items needed to insert a fuel ticket (fuel tran)
                    .Item("@SystemID").Value = Me.clsConn.SystemID
                    .Item("@PumpTransactionNo").Value = Me.TranNumber
                    .Item("@UnitID").Value = Me.UnitID
                    .Item("@ReadingDate").Value = Me.ReadingDate
                    .Item("@TicketDate").Value = Now
                    .Item("@VendorID").Value = 1
                    .Item("@TankID").Value = Me.TankID
                    .Item("@TypeFluidID").Value = Me.TypeFluidID
                    .Item("@TaxID").Value = Me.TaxID
                    .Item("@DepartmentID").Value = Me.DepartmentID
                    .Item("@EmployeeID").Value = Me.EmployeeID
                    .Item("@OnOffRoadUse").Value = Me.OnOffRoadUse
                    .Item("@FuelTaxReport").Value = Me.FuelTaxReport
                    .Item("@OutsidePurchase").Value = False
                    .Item("@CostPerUnit").Value = sngCostPerUnit
                    .Item("@Quantity").Value = sngQuantity
                    ' Total cost is computed here rather than read from the TotalCost column:
                    ' 1.234 per gallon times 12.345 gallons gives about 15.234.
                    .Item("@TotalCost").Value = sngCostPerUnit * sngQuantity
                    .Item("@FluidUnitOfMeasure").Value = "GALLONS"
                    .Item("@CostPerUnitEntered").Value = True
                    .Item("@MeterReading").Value = True

                    .Item("@MeterType").Value = Me.PrimaryMeter
                    .Item("@MeterNumber").Value = intMeterNumber
                    .Item("@NewReading").Value = sngNewReading
                    .Item("@LastReading").Value = sngLastReading
                    .Item("@ReadingChange").Value = sngReadingChange

                    .Item("@Tagged").Value = True

                    ' Calculate the MPG
                    If PrimaryMeter = "HOUR METER" Then
                        If Not sngReadingChange = 0 Then
                            ' Hour meters store fuel per hour rather than distance per fuel: 12
                            ' gallons over a change of 4 hours gives 3. A zero change stores 0
                            ' instead of dividing by zero.
                            .Item("@MPG").Value = Math.Round(sngQuantity / sngReadingChange, 3)
                        Else
                            .Item("@MPG").Value = 0
                        End If
                    Else
                        If Not sngQuantity = 0 Then
                            ' All other meters store change per gallon: a change of 300 over 12.5
                            ' gallons gives 24. Zero quantity stores 0.
                            .Item("@MPG").Value = Math.Round(sngReadingChange / sngQuantity, 3)
                        Else
                            .Item("@MPG").Value = 0
                        End If
                    End If

                    .Item("@LocationID").Value = Me.LocationID

                    ' Execute the INSERT query to add this ticket to the DB
                    cmdInsertTicket.ExecuteNonQuery()

                End With

            End If
            ' This also runs for skipped blank rows, so the bar advances once for every row
            ' counted by ResetPB.
            Call Me.UpdatePB()

        Next

        ' Update the connection class with the newest tickets and meter readings
        Me.clsGetMeter.CalculateMPG()
        ' CalculateMPG and UpdateFlags run once, after the last insert, not per row.
        Me.clsGetMeter.UpdateFlags()

    End Sub

    Private Sub GetUnitID(ByVal dr As DataRow)

        Dim strUnitCode As String
        Dim strFuelCard As String
        Dim intUnitID As Integer

        strUnitCode = Convert.ToString(dr.Item("Key1"))
        strFuelCard = Convert.ToString(dr.Item("Key2"))
        intUnitID = 0

        ' The code used is the one left in UnitCodeText or FuelCardText after the raised event,
        ' not the Key1 or Key2 column.
        If Me.UseUnitCode = True Then
            RaiseEvent GetUnitCodeText(dr)
            strUnitCode = Me.UnitCodeText
        Else
            RaiseEvent GetFuelCardText(dr)
            strFuelCard = Me.FuelCardText
        End If

        If Me.UseUnitCode = True Then
            Call Me.GetUnitIDFromUnitCode(strUnitCode)
        Else
            Call Me.GetUnitIDFromFuelCard(strFuelCard)
        End If

    End Sub

    Private Sub GetReadingDate(ByVal dr As DataRow)

        Dim strDate As String
        Dim strTime As String
        Dim dtmTicketDate As Date

        strDate = Convert.ToString(dr.Item("Trandate"))
        strTime = Convert.ToString(dr.Item("TranTime"))
        dtmTicketDate = #12:00:00 AM#

        ' TranDate is yyyyMMdd and TranTime is HHmm. They are rebuilt as "yyyy-MM-dd HH:mm" for
        ' Convert.ToDateTime. Values shorter than 8 and 4 characters throw.
        strDate = strDate.Substring(0, 4) + "-" + strDate.Substring(4, 2) + "-" + strDate.Substring(6, 2)
        strTime = strTime.Substring(0, 2) + ":" + strTime.Substring(2, 2)
        dtmTicketDate = Convert.ToDateTime(strDate + " " + strTime)
        Me.ReadingDate = dtmTicketDate

    End Sub

    Private Sub GetTankFromHose(ByVal dr As DataRow)

        ' Convert.ToInt32 throws on a null, blank or non-numeric PumpNo, and the exception
        ' propagates out of ProcessTickets.
        GetTankIDFromHoseNo(Convert.ToInt32(dr.Item("PumpNo")))
        Exit Sub

    End Sub

    Private Sub CalcCostPerUnit(ByVal dr As DataRow)

        Dim strCost As String

        strCost = Convert.ToString(dr.Item("UnitPrice"))
        ' UnitPrice has one leading digit and three implied decimals, so "1234" becomes "1.234".
        ' Substring needs at least four characters, so a shorter value throws instead of falling
        ' back to zero.
        strCost = strCost.Substring(0, 1) + "." + strCost.Substring(1, 3)
        If IsNumeric(strCost) Then
            sngCostPerUnit = Convert.ToSingle(strCost)
        Else
            sngCostPerUnit = 0
        End If

    End Sub

    Private Sub CalcQuantity(ByVal dr As DataRow)

        Dim strQuantity As String

        strQuantity = Convert.ToString(dr.Item("Quantity"))
        ' Quantity has three implied decimals: "00012345" becomes "00012.345", or 12.345 gallons.
        ' A value shorter than eight characters throws before the IsNumeric check.
        strQuantity = strQuantity.Substring(0, 5) + "." + strQuantity.Substring(5, 3)
        If IsNumeric(strQuantity) Then
            sngQuantity = Convert.ToSingle(strQuantity)
        Else
            sngQuantity = 0
        End If

    End Sub

    Private Sub CalcNewReading(ByVal dr As DataRow)

        Dim strNewReading As String

        strNewReading = Convert.ToString(dr.Item("Odometer"))

        ' Some BAF fields have an implied decimal, but others are reading tenths.  Check the Odometer Has Tenths flag.
        If Me.bOdometerHasTenths = True Then
            ' With tenths, the last digit becomes the decimal: "00123456" reads as 12345.6.
            ' Without tenths, all eight digits are taken as a whole reading.
            strNewReading = strNewReading.Substring(0, 7) + "." + strNewReading.Substring(7, 1)
        End If

        If IsNumeric(strNewReading) Then
            sngNewReading = Convert.ToSingle(strNewReading)
        Else
            sngNewReading = 0
        End If

    End Sub

    Private Sub GetTranNo(ByVal dr As DataRow)

        If Me.UseUnitCode Then
            ' TranNo is joined with the text set during GetUnitID, so GetUnitID must run first for
            ' the same row.
            TranNumber = CType(dr.Item("TranNo"), String) & "  -  " & Me.UnitCodeText
        Else
            TranNumber = CType(dr.Item("TranNo"), String) & "  -  " & Me.FuelCardText
        End If

    End Sub

    ' This property defines whether the odometer field has tenths or not.
    Public Property OdometerHasTenths() As Boolean
        Get
            Return Me.bOdometerHasTenths
        End Get
        Set(ByVal Value As Boolean)
            Me.bOdometerHasTenths = Value
        End Set
    End Property

    ' These events request the fuel card and unit code numbers from the text file

    Protected Event GetUnitCodeText(ByVal dr As DataRow)
    ''' <summary>
    ''' Raised by GetUnitID for every row. Being Protected, they can be handled only by this class
    ''' or a derived class.
    ''' </summary>
    Protected Event GetFuelCardText(ByVal dr As DataRow)

End Class
